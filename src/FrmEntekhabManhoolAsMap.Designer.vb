<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEntekhabManhoolAsMap
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEntekhabManhoolAsMap))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.axLicenseControl1 = New ESRI.ArcGIS.Controls.AxLicenseControl()
        Me.BtnGps = New Telerik.WinControls.UI.RadButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BtnSelection = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblmapXY = New Telerik.WinControls.UI.RadLabel()
        Me.BtnShowAllPoint = New Telerik.WinControls.UI.RadButton()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.axToolbarControl1 = New ESRI.ArcGIS.Controls.AxToolbarControl()
        Me.axMapControl1 = New ESRI.ArcGIS.Controls.AxMapControl()
        Me.BtnAmaliyateManhool_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridViewSelectManhool_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.TxtPMCode = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.BtnAmaliyateManhoolSabt = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadCollapsiblePanel1 = New Telerik.WinControls.UI.RadCollapsiblePanel()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.CountSelection = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnShow = New Telerik.WinControls.UI.RadButton()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.RadGridView2 = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.axLicenseControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnGps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblmapXY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateManhool_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSelectManhool_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSelectManhool_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPMCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateManhoolSabt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox3.SuspendLayout()
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadCollapsiblePanel1.PanelContainer.SuspendLayout()
        Me.RadCollapsiblePanel1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox2.SuspendLayout()
        CType(Me.RadGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView2.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.axLicenseControl1)
        Me.RadGroupBox1.Controls.Add(Me.BtnGps)
        Me.RadGroupBox1.Controls.Add(Me.Button3)
        Me.RadGroupBox1.Controls.Add(Me.Button2)
        Me.RadGroupBox1.Controls.Add(Me.BtnSelection)
        Me.RadGroupBox1.Controls.Add(Me.TextBox1)
        Me.RadGroupBox1.Controls.Add(Me.Button1)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.LblmapXY)
        Me.RadGroupBox1.Controls.Add(Me.BtnShowAllPoint)
        Me.RadGroupBox1.Controls.Add(Me.RadButton3)
        Me.RadGroupBox1.Controls.Add(Me.axToolbarControl1)
        Me.RadGroupBox1.Controls.Add(Me.axMapControl1)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 53)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(578, 398)
        Me.RadGroupBox1.TabIndex = 77
        '
        'axLicenseControl1
        '
        Me.axLicenseControl1.Enabled = True
        Me.axLicenseControl1.Location = New System.Drawing.Point(12, 41)
        Me.axLicenseControl1.Name = "axLicenseControl1"
        Me.axLicenseControl1.OcxState = CType(resources.GetObject("axLicenseControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axLicenseControl1.Size = New System.Drawing.Size(32, 32)
        Me.axLicenseControl1.TabIndex = 50
        '
        'BtnGps
        '
        Me.BtnGps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGps.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGps.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGps.Image = My.Resources.Resources.gps_off
        Me.BtnGps.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnGps.Location = New System.Drawing.Point(437, 89)
        Me.BtnGps.Name = "BtnGps"
        Me.BtnGps.Size = New System.Drawing.Size(65, 61)
        Me.BtnGps.TabIndex = 40
        Me.BtnGps.ThemeName = "ControlDefault"
        Me.BtnGps.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(441, 375)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 32)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(441, 413)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.TabIndex = 47
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'BtnSelection
        '
        Me.BtnSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSelection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnSelection.Location = New System.Drawing.Point(537, 12)
        Me.BtnSelection.Name = "BtnSelection"
        Me.BtnSelection.Size = New System.Drawing.Size(29, 28)
        Me.BtnSelection.TabIndex = 46
        Me.BtnSelection.Text = "Button2"
        Me.BtnSelection.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(-366, 177)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 66)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(441, 445)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 332)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Label1"
        '
        'LblmapXY
        '
        Me.LblmapXY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblmapXY.BackColor = System.Drawing.Color.Transparent
        Me.LblmapXY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LblmapXY.Location = New System.Drawing.Point(10, 346)
        Me.LblmapXY.Name = "LblmapXY"
        Me.LblmapXY.Size = New System.Drawing.Size(46, 16)
        Me.LblmapXY.TabIndex = 42
        Me.LblmapXY.Text = "X:0  Y:0"
        Me.LblmapXY.ThemeName = "ControlDefault"
        '
        'BtnShowAllPoint
        '
        Me.BtnShowAllPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPoint.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShowAllPoint.Image = My.Resources.Resources.Point
        Me.BtnShowAllPoint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowAllPoint.Location = New System.Drawing.Point(508, 89)
        Me.BtnShowAllPoint.Name = "BtnShowAllPoint"
        Me.BtnShowAllPoint.Size = New System.Drawing.Size(42, 61)
        Me.BtnShowAllPoint.TabIndex = 39
        Me.BtnShowAllPoint.Visible = False
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Location = New System.Drawing.Point(193, 332)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(147, 52)
        Me.RadButton3.TabIndex = 40
        Me.RadButton3.Text = "اسکن RFID"
        Me.RadButton3.Visible = False
        '
        'axToolbarControl1
        '
        Me.axToolbarControl1.Location = New System.Drawing.Point(10, 12)
        Me.axToolbarControl1.Name = "axToolbarControl1"
        Me.axToolbarControl1.OcxState = CType(resources.GetObject("axToolbarControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axToolbarControl1.Size = New System.Drawing.Size(361, 28)
        Me.axToolbarControl1.TabIndex = 39
        '
        'axMapControl1
        '
        Me.axMapControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.axMapControl1.Location = New System.Drawing.Point(10, 12)
        Me.axMapControl1.Name = "axMapControl1"
        Me.axMapControl1.OcxState = CType(resources.GetObject("axMapControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axMapControl1.Size = New System.Drawing.Size(556, 372)
        Me.axMapControl1.TabIndex = 49
        '
        'BtnAmaliyateManhool_TblInsert
        '
        Me.BtnAmaliyateManhool_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateManhool_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateManhool_TblInsert.Location = New System.Drawing.Point(5, 353)
        Me.BtnAmaliyateManhool_TblInsert.Name = "BtnAmaliyateManhool_TblInsert"
        Me.BtnAmaliyateManhool_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateManhool_TblInsert.Size = New System.Drawing.Size(114, 31)
        Me.BtnAmaliyateManhool_TblInsert.TabIndex = 66
        Me.BtnAmaliyateManhool_TblInsert.Text = "افزودن"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(125, 353)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(114, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(275, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(47, 16)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "کد PM:"
        '
        'GridViewSelectManhool_Tbl
        '
        Me.GridViewSelectManhool_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewSelectManhool_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectManhool_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewSelectManhool_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewSelectManhool_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectManhool_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewSelectManhool_Tbl.Location = New System.Drawing.Point(5, 21)
        '
        '
        '
        Me.GridViewSelectManhool_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewSelectManhool_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "VistaTag"
        GridViewTextBoxColumn1.HeaderText = "VistaTag"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "VistaTag"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "CodePM"
        GridViewTextBoxColumn2.HeaderText = "کد PM"
        GridViewTextBoxColumn2.Name = "CodePM"
        GridViewTextBoxColumn2.Width = 318
        Me.GridViewSelectManhool_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2})
        Me.GridViewSelectManhool_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewSelectManhool_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewSelectManhool_Tbl.Name = "GridViewSelectManhool_Tbl"
        Me.GridViewSelectManhool_Tbl.ReadOnly = True
        Me.GridViewSelectManhool_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewSelectManhool_Tbl.ShowGroupPanel = False
        Me.GridViewSelectManhool_Tbl.Size = New System.Drawing.Size(319, 282)
        Me.GridViewSelectManhool_Tbl.TabIndex = 65
        Me.GridViewSelectManhool_Tbl.Text = "RadGridView1"
        '
        'TxtPMCode
        '
        Me.TxtPMCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMCode.Location = New System.Drawing.Point(5, 309)
        Me.TxtPMCode.Name = "TxtPMCode"
        Me.TxtPMCode.Size = New System.Drawing.Size(264, 20)
        Me.TxtPMCode.TabIndex = 78
        '
        'BtnAmaliyateManhoolSabt
        '
        Me.BtnAmaliyateManhoolSabt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateManhoolSabt.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateManhoolSabt.Location = New System.Drawing.Point(12, 457)
        Me.BtnAmaliyateManhoolSabt.Name = "BtnAmaliyateManhoolSabt"
        Me.BtnAmaliyateManhoolSabt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateManhoolSabt.Size = New System.Drawing.Size(128, 31)
        Me.BtnAmaliyateManhoolSabt.TabIndex = 79
        Me.BtnAmaliyateManhoolSabt.Text = "ثبت"
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox3.Controls.Add(Me.Label8)
        Me.RadGroupBox3.Controls.Add(Me.Label7)
        Me.RadGroupBox3.Controls.Add(Me.TxtPMCode)
        Me.RadGroupBox3.Controls.Add(Me.Label3)
        Me.RadGroupBox3.Controls.Add(Me.BtnDelete)
        Me.RadGroupBox3.Controls.Add(Me.BtnAmaliyateManhool_TblInsert)
        Me.RadGroupBox3.Controls.Add(Me.GridViewSelectManhool_Tbl)
        Me.RadGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox3.HeaderText = "انتخاب منهول ها"
        Me.RadGroupBox3.Location = New System.Drawing.Point(596, 53)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox3.Size = New System.Drawing.Size(342, 398)
        Me.RadGroupBox3.TabIndex = 78
        Me.RadGroupBox3.Text = "انتخاب منهول ها"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(288, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "تعداد :"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(272, 361)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 13)
        Me.Label7.TabIndex = 79
        '
        'RadCollapsiblePanel1
        '
        Me.RadCollapsiblePanel1.Location = New System.Drawing.Point(12, 12)
        Me.RadCollapsiblePanel1.Name = "RadCollapsiblePanel1"
        '
        'RadCollapsiblePanel1.PanelContainer
        '
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadButton1)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.CountSelection)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.Label2)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.MaskedTextBox2)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.Label4)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.MaskedTextBox1)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.Label5)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.BtnShow)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.DrpFaaliyat)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.Label6)
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadGroupBox2)
        Me.RadCollapsiblePanel1.PanelContainer.Size = New System.Drawing.Size(924, 316)
        Me.RadCollapsiblePanel1.Size = New System.Drawing.Size(926, 344)
        Me.RadCollapsiblePanel1.TabIndex = 80
        Me.RadCollapsiblePanel1.Text = "RadCollapsiblePanel1"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.Image = My.Resources.Resources.Point
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButton1.Location = New System.Drawing.Point(13, 3)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(44, 53)
        Me.RadButton1.TabIndex = 68
        '
        'CountSelection
        '
        Me.CountSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CountSelection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountSelection.ForeColor = System.Drawing.Color.Blue
        Me.CountSelection.Location = New System.Drawing.Point(378, 11)
        Me.CountSelection.Name = "CountSelection"
        Me.CountSelection.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CountSelection.Size = New System.Drawing.Size(43, 16)
        Me.CountSelection.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(590, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "تا تاریخ :"
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox2.Location = New System.Drawing.Point(484, 36)
        Me.MaskedTextBox2.Mask = "####/##/##"
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox2.TabIndex = 65
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(590, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "از تاریخ :"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(484, 10)
        Me.MaskedTextBox1.Mask = "####/##/##"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox1.TabIndex = 63
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(427, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(43, 16)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "تعداد :"
        '
        'BtnShow
        '
        Me.BtnShow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShow.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnShow.Location = New System.Drawing.Point(281, 28)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(89, 28)
        Me.BtnShow.TabIndex = 61
        Me.BtnShow.Text = "نمایش"
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadListDataItem1.Text = "پایش"
        RadListDataItem2.Text = "سم پاشی"
        RadListDataItem3.Text = "شستشو"
        Me.DrpFaaliyat.Items.Add(RadListDataItem1)
        Me.DrpFaaliyat.Items.Add(RadListDataItem2)
        Me.DrpFaaliyat.Items.Add(RadListDataItem3)
        Me.DrpFaaliyat.Location = New System.Drawing.Point(651, 11)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(161, 21)
        Me.DrpFaaliyat.TabIndex = 60
        Me.DrpFaaliyat.Text = "پایش"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(818, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "عنوان فعالیت :"
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox2.Controls.Add(Me.RadGridView2)
        Me.RadGroupBox2.HeaderText = ""
        Me.RadGroupBox2.Location = New System.Drawing.Point(8, 62)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.Size = New System.Drawing.Size(912, 247)
        Me.RadGroupBox2.TabIndex = 54
        '
        'RadGridView2
        '
        Me.RadGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGridView2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadGridView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadGridView2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RadGridView2.ForeColor = System.Drawing.Color.Black
        Me.RadGridView2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridView2.Location = New System.Drawing.Point(5, 11)
        '
        '
        '
        Me.RadGridView2.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView2.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridView2.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.RadGridView2.MasterTemplate.EnableFiltering = True
        Me.RadGridView2.MasterTemplate.MultiSelect = True
        Me.RadGridView2.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.RadGridView2.Name = "RadGridView2"
        Me.RadGridView2.ReadOnly = True
        Me.RadGridView2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGridView2.Size = New System.Drawing.Size(902, 231)
        Me.RadGridView2.TabIndex = 22
        Me.RadGridView2.Text = "RadGridView2"
        '
        'FrmEntekhabManhoolAsMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(950, 500)
        Me.Controls.Add(Me.RadCollapsiblePanel1)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnAmaliyateManhoolSabt)
        Me.Controls.Add(Me.RadGroupBox3)
        Me.Name = "FrmEntekhabManhoolAsMap"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "انتخاب از نقشه"
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.axLicenseControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnGps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblmapXY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateManhool_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSelectManhool_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSelectManhool_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPMCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateManhoolSabt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox3.ResumeLayout(False)
        Me.RadGroupBox3.PerformLayout()
        Me.RadCollapsiblePanel1.PanelContainer.ResumeLayout(False)
        Me.RadCollapsiblePanel1.PanelContainer.PerformLayout()
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.ResumeLayout(False)
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox2.ResumeLayout(False)
        CType(Me.RadGridView2.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Private WithEvents axLicenseControl1 As ESRI.ArcGIS.Controls.AxLicenseControl
    Friend WithEvents BtnGps As Telerik.WinControls.UI.RadButton
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents BtnSelection As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents LblmapXY As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BtnShowAllPoint As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Private WithEvents axToolbarControl1 As ESRI.ArcGIS.Controls.AxToolbarControl
    Private WithEvents axMapControl1 As ESRI.ArcGIS.Controls.AxMapControl
    Friend WithEvents BtnAmaliyateManhool_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label3 As Label
    Friend WithEvents GridViewSelectManhool_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TxtPMCode As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents BtnAmaliyateManhoolSabt As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadCollapsiblePanel1 As Telerik.WinControls.UI.RadCollapsiblePanel
    Friend WithEvents RadGroupBox2 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadGridView2 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents MaskedTextBox2 As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BtnShow As Telerik.WinControls.UI.RadButton
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label6 As Label
    Friend WithEvents CountSelection As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton

End Class
