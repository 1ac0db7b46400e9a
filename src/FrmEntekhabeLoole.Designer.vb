<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEntekhabeLoole
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEntekhabeLoole))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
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
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TxtPMCodeEnteha = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.TxtPMCodeEbteda = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnAmaliyateLoole_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.GridViewSelectPipe_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.BtnAmaliyateLooleSabt = New Telerik.WinControls.UI.RadButton()
        CType(Me.RadGroupBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.RadGroupBox1.SuspendLayout
        CType(Me.axLicenseControl1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BtnGps,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LblmapXY,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BtnShowAllPoint,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.RadButton3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.axToolbarControl1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.axMapControl1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.RadGroupBox3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.RadGroupBox3.SuspendLayout
        CType(Me.TxtPMCodeEnteha,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TxtPMCodeEbteda,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BtnDelete,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BtnAmaliyateLoole_TblInsert,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GridViewSelectPipe_Tbl,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GridViewSelectPipe_Tbl.MasterTemplate,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BtnAmaliyateLooleSabt,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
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
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(578, 472)
        Me.RadGroupBox1.TabIndex = 38
        '
        'axLicenseControl1
        '
        Me.axLicenseControl1.Enabled = true
        Me.axLicenseControl1.Location = New System.Drawing.Point(12, 41)
        Me.axLicenseControl1.Name = "axLicenseControl1"
        Me.axLicenseControl1.OcxState = CType(resources.GetObject("axLicenseControl1.OcxState"),System.Windows.Forms.AxHost.State)
        Me.axLicenseControl1.Size = New System.Drawing.Size(32, 32)
        Me.axLicenseControl1.TabIndex = 50
        '
        'BtnGps
        '
        Me.BtnGps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnGps.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.BtnGps.Font = New System.Drawing.Font("Tahoma", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.BtnGps.Image = My.Resources.Resources.gps_off
        Me.BtnGps.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnGps.Location = New System.Drawing.Point(437, 89)
        Me.BtnGps.Name = "BtnGps"
        Me.BtnGps.Size = New System.Drawing.Size(65, 61)
        Me.BtnGps.TabIndex = 40
        Me.BtnGps.ThemeName = "ControlDefault"
        Me.BtnGps.Visible = false
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(441, 375)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 32)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = true
        Me.Button3.Visible = false
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(441, 413)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.TabIndex = 47
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = true
        Me.Button2.Visible = false
        '
        'BtnSelection
        '
        Me.BtnSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnSelection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnSelection.Location = New System.Drawing.Point(537, 12)
        Me.BtnSelection.Name = "BtnSelection"
        Me.BtnSelection.Size = New System.Drawing.Size(29, 28)
        Me.BtnSelection.TabIndex = 46
        Me.BtnSelection.Text = "Button2"
        Me.BtnSelection.UseVisualStyleBackColor = false
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(-366, 177)
        Me.TextBox1.Multiline = true
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 66)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Visible = false
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(441, 445)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = true
        Me.Button1.Visible = false
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 406)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Label1"
        '
        'LblmapXY
        '
        Me.LblmapXY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LblmapXY.BackColor = System.Drawing.Color.Transparent
        Me.LblmapXY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.LblmapXY.Location = New System.Drawing.Point(10, 420)
        Me.LblmapXY.Name = "LblmapXY"
        Me.LblmapXY.Size = New System.Drawing.Size(46, 16)
        Me.LblmapXY.TabIndex = 42
        Me.LblmapXY.Text = "X:0  Y:0"
        Me.LblmapXY.ThemeName = "ControlDefault"
        '
        'BtnShowAllPoint
        '
        Me.BtnShowAllPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPoint.Font = New System.Drawing.Font("Tahoma", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.BtnShowAllPoint.Image = My.Resources.Resources.Point
        Me.BtnShowAllPoint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowAllPoint.Location = New System.Drawing.Point(508, 89)
        Me.BtnShowAllPoint.Name = "BtnShowAllPoint"
        Me.BtnShowAllPoint.Size = New System.Drawing.Size(42, 61)
        Me.BtnShowAllPoint.TabIndex = 39
        Me.BtnShowAllPoint.Visible = false
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Location = New System.Drawing.Point(193, 406)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(147, 52)
        Me.RadButton3.TabIndex = 40
        Me.RadButton3.Text = "اسکن RFID"
        Me.RadButton3.Visible = false
        '
        'axToolbarControl1
        '
        Me.axToolbarControl1.Location = New System.Drawing.Point(10, 12)
        Me.axToolbarControl1.Name = "axToolbarControl1"
        Me.axToolbarControl1.OcxState = CType(resources.GetObject("axToolbarControl1.OcxState"),System.Windows.Forms.AxHost.State)
        Me.axToolbarControl1.Size = New System.Drawing.Size(361, 28)
        Me.axToolbarControl1.TabIndex = 39
        '
        'axMapControl1
        '
        Me.axMapControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.axMapControl1.Location = New System.Drawing.Point(10, 12)
        Me.axMapControl1.Name = "axMapControl1"
        Me.axMapControl1.OcxState = CType(resources.GetObject("axMapControl1.OcxState"),System.Windows.Forms.AxHost.State)
        Me.axMapControl1.Size = New System.Drawing.Size(556, 446)
        Me.axMapControl1.TabIndex = 49
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox3.Controls.Add(Me.TxtPMCodeEnteha)
        Me.RadGroupBox3.Controls.Add(Me.TxtPMCodeEbteda)
        Me.RadGroupBox3.Controls.Add(Me.Label2)
        Me.RadGroupBox3.Controls.Add(Me.Label3)
        Me.RadGroupBox3.Controls.Add(Me.BtnDelete)
        Me.RadGroupBox3.Controls.Add(Me.BtnAmaliyateLoole_TblInsert)
        Me.RadGroupBox3.Controls.Add(Me.GridViewSelectPipe_Tbl)
        Me.RadGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.RadGroupBox3.HeaderText = "انتخاب لوله ها"
        Me.RadGroupBox3.Location = New System.Drawing.Point(596, 3)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox3.Size = New System.Drawing.Size(342, 481)
        Me.RadGroupBox3.TabIndex = 75
        Me.RadGroupBox3.Text = "انتخاب لوله ها"
        '
        'TxtPMCodeEnteha
        '
        Me.TxtPMCodeEnteha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TxtPMCodeEnteha.Location = New System.Drawing.Point(5, 418)
        Me.TxtPMCodeEnteha.Name = "TxtPMCodeEnteha"
        Me.TxtPMCodeEnteha.Size = New System.Drawing.Size(264, 20)
        Me.TxtPMCodeEnteha.TabIndex = 79
        '
        'TxtPMCodeEbteda
        '
        Me.TxtPMCodeEbteda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TxtPMCodeEbteda.Location = New System.Drawing.Point(5, 392)
        Me.TxtPMCodeEbteda.Name = "TxtPMCodeEbteda"
        Me.TxtPMCodeEbteda.Size = New System.Drawing.Size(264, 20)
        Me.TxtPMCodeEbteda.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(274, 418)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "PMانتها:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(275, 396)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "PMابتدا:"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(125, 445)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(114, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'BtnAmaliyateLoole_TblInsert
        '
        Me.BtnAmaliyateLoole_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateLoole_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLoole_TblInsert.Location = New System.Drawing.Point(5, 445)
        Me.BtnAmaliyateLoole_TblInsert.Name = "BtnAmaliyateLoole_TblInsert"
        Me.BtnAmaliyateLoole_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLoole_TblInsert.Size = New System.Drawing.Size(114, 31)
        Me.BtnAmaliyateLoole_TblInsert.TabIndex = 66
        Me.BtnAmaliyateLoole_TblInsert.Text = "افزودن"
        '
        'GridViewSelectPipe_Tbl
        '
        Me.GridViewSelectPipe_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GridViewSelectPipe_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridViewSelectPipe_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewSelectPipe_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewSelectPipe_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectPipe_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewSelectPipe_Tbl.Location = New System.Drawing.Point(5, 21)
        '
        '
        '
        Me.GridViewSelectPipe_Tbl.MasterTemplate.AllowAddNewRow = false
        Me.GridViewSelectPipe_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = false
        GridViewTextBoxColumn1.FieldName = "OBJECTID"
        GridViewTextBoxColumn1.HeaderText = "OBJECTID"
        GridViewTextBoxColumn1.IsVisible = false
        GridViewTextBoxColumn1.Name = "OBJECTID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = false
        GridViewTextBoxColumn2.FieldName = "CodePMEbteda"
        GridViewTextBoxColumn2.HeaderText = "کد PM ابتدا"
        GridViewTextBoxColumn2.Name = "CodePMEbteda"
        GridViewTextBoxColumn2.Width = 159
        GridViewTextBoxColumn3.EnableExpressionEditor = false
        GridViewTextBoxColumn3.FieldName = "CodePMEnteha"
        GridViewTextBoxColumn3.HeaderText = "کد PM انتها"
        GridViewTextBoxColumn3.Name = "CodePMEnteha"
        GridViewTextBoxColumn3.Width = 160
        GridViewTextBoxColumn4.FieldName = "L_ID"
        GridViewTextBoxColumn4.HeaderText = "L_ID"
        GridViewTextBoxColumn4.IsVisible = false
        GridViewTextBoxColumn4.Name = "L_ID"
        GridViewTextBoxColumn4.Width = 43
        Me.GridViewSelectPipe_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
        Me.GridViewSelectPipe_Tbl.MasterTemplate.ShowRowHeaderColumn = false
        Me.GridViewSelectPipe_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewSelectPipe_Tbl.Name = "GridViewSelectPipe_Tbl"
        Me.GridViewSelectPipe_Tbl.ReadOnly = true
        Me.GridViewSelectPipe_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewSelectPipe_Tbl.ShowGroupPanel = false
        Me.GridViewSelectPipe_Tbl.Size = New System.Drawing.Size(319, 365)
        Me.GridViewSelectPipe_Tbl.TabIndex = 65
        Me.GridViewSelectPipe_Tbl.Text = "RadGridView1"
        '
        'BtnAmaliyateLooleSabt
        '
        Me.BtnAmaliyateLooleSabt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateLooleSabt.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLooleSabt.Location = New System.Drawing.Point(12, 493)
        Me.BtnAmaliyateLooleSabt.Name = "BtnAmaliyateLooleSabt"
        Me.BtnAmaliyateLooleSabt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLooleSabt.Size = New System.Drawing.Size(128, 31)
        Me.BtnAmaliyateLooleSabt.TabIndex = 76
        Me.BtnAmaliyateLooleSabt.Text = "ثبت"
        '
        'FrmEntekhabeLoole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(950, 536)
        Me.Controls.Add(Me.BtnAmaliyateLooleSabt)
        Me.Controls.Add(Me.RadGroupBox3)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Name = "FrmEntekhabeLoole"
        Me.RootElement.ApplyShapeToControl = true
        Me.Text = "انتخاب لوله"
        CType(Me.RadGroupBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.RadGroupBox1.ResumeLayout(false)
        Me.RadGroupBox1.PerformLayout
        CType(Me.axLicenseControl1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BtnGps,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LblmapXY,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BtnShowAllPoint,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RadButton3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.axToolbarControl1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.axMapControl1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RadGroupBox3,System.ComponentModel.ISupportInitialize).EndInit
        Me.RadGroupBox3.ResumeLayout(false)
        Me.RadGroupBox3.PerformLayout
        CType(Me.TxtPMCodeEnteha,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TxtPMCodeEbteda,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BtnDelete,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BtnAmaliyateLoole_TblInsert,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GridViewSelectPipe_Tbl.MasterTemplate,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GridViewSelectPipe_Tbl,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BtnAmaliyateLooleSabt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Private WithEvents axLicenseControl1 As ESRI.ArcGIS.Controls.AxLicenseControl
    Friend WithEvents BtnGps As Telerik.WinControls.UI.RadButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelection As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblmapXY As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BtnShowAllPoint As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Private WithEvents axToolbarControl1 As ESRI.ArcGIS.Controls.AxToolbarControl
    Private WithEvents axMapControl1 As ESRI.ArcGIS.Controls.AxMapControl
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnAmaliyateLoole_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewSelectPipe_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnAmaliyateLooleSabt As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtPMCodeEbteda As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents TxtPMCodeEnteha As Telerik.WinControls.UI.RadTextBoxControl
End Class
