<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAmaliyateLooleSabt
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.DrpAmaliyateLoole = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnEntekhabeKarmand = New Telerik.WinControls.UI.RadButton()
        Me.RadTextBox1 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.GridViewAmaliyateLoole_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnAmaliyateLoole_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.GridViewAmaliyateLoole_Mostanadat = New Telerik.WinControls.UI.RadGridView()
        Me.BtnAmaliyateLooleSabt = New Telerik.WinControls.UI.RadButton()
        Me.TxtAmaliyateLoole_Date = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtAmaliyateLoole_Tozih = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.DrpAmaliyateLoole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox3.SuspendLayout()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateLoole_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateLooleSabt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmaliyateLoole_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmaliyateLoole_Tozih, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DrpAmaliyateLoole
        '
        Me.DrpAmaliyateLoole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpAmaliyateLoole.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpAmaliyateLoole.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpAmaliyateLoole.Location = New System.Drawing.Point(166, 219)
        Me.DrpAmaliyateLoole.Name = "DrpAmaliyateLoole"
        Me.DrpAmaliyateLoole.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpAmaliyateLoole.Size = New System.Drawing.Size(338, 21)
        Me.DrpAmaliyateLoole.TabIndex = 60
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(510, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "عنوان فعالیت :"
        '
        'BtnEntekhabeKarmand
        '
        Me.BtnEntekhabeKarmand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntekhabeKarmand.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEntekhabeKarmand.Location = New System.Drawing.Point(12, 192)
        Me.BtnEntekhabeKarmand.Name = "BtnEntekhabeKarmand"
        Me.BtnEntekhabeKarmand.Size = New System.Drawing.Size(148, 21)
        Me.BtnEntekhabeKarmand.TabIndex = 67
        Me.BtnEntekhabeKarmand.Text = "انتخاب کارمند / تبلت"
        '
        'RadTextBox1
        '
        Me.RadTextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTextBox1.Location = New System.Drawing.Point(166, 192)
        Me.RadTextBox1.Name = "RadTextBox1"
        Me.RadTextBox1.ReadOnly = True
        Me.RadTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadTextBox1.Size = New System.Drawing.Size(338, 21)
        Me.RadTextBox1.TabIndex = 66
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(510, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "مجری : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(510, 246)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "تاریخ : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(510, 273)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "توضیحات : "
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox3.Controls.Add(Me.RadButton3)
        Me.RadGroupBox3.Controls.Add(Me.GridViewAmaliyateLoole_Tbl)
        Me.RadGroupBox3.Controls.Add(Me.BtnDelete)
        Me.RadGroupBox3.Controls.Add(Me.BtnAmaliyateLoole_TblInsert)
        Me.RadGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox3.HeaderText = "انتخاب لوله ها"
        Me.RadGroupBox3.Location = New System.Drawing.Point(12, 1)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox3.Size = New System.Drawing.Size(583, 185)
        Me.RadGroupBox3.TabIndex = 72
        Me.RadGroupBox3.Text = "انتخاب لوله ها"
        '
        'RadButton3
        '
        Me.RadButton3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton3.Image = My.Resources.Resources.excel_1
        Me.RadButton3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButton3.Location = New System.Drawing.Point(9, 11)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.Size = New System.Drawing.Size(56, 58)
        Me.RadButton3.TabIndex = 69
        Me.RadButton3.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'GridViewAmaliyateLoole_Tbl
        '
        Me.GridViewAmaliyateLoole_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewAmaliyateLoole_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAmaliyateLoole_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewAmaliyateLoole_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewAmaliyateLoole_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewAmaliyateLoole_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewAmaliyateLoole_Tbl.Location = New System.Drawing.Point(132, 21)
        '
        '
        '
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "OBJECTID"
        GridViewTextBoxColumn1.HeaderText = "OBJECTID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "OBJECTID"
        GridViewTextBoxColumn1.Width = 115
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "CodePMEbteda"
        GridViewTextBoxColumn2.HeaderText = "کد PM ابتدا"
        GridViewTextBoxColumn2.Name = "CodePMEbteda"
        GridViewTextBoxColumn2.Width = 216
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "CodePMEnteha"
        GridViewTextBoxColumn3.HeaderText = "کد PM انتها"
        GridViewTextBoxColumn3.Name = "CodePMEnteha"
        GridViewTextBoxColumn3.Width = 217
        GridViewTextBoxColumn4.FieldName = "L_ID"
        GridViewTextBoxColumn4.HeaderText = "L_ID"
        GridViewTextBoxColumn4.IsVisible = False
        GridViewTextBoxColumn4.Name = "L_ID"
        GridViewTextBoxColumn4.Width = 45
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewAmaliyateLoole_Tbl.Name = "GridViewAmaliyateLoole_Tbl"
        Me.GridViewAmaliyateLoole_Tbl.ReadOnly = True
        Me.GridViewAmaliyateLoole_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewAmaliyateLoole_Tbl.ShowGroupPanel = False
        Me.GridViewAmaliyateLoole_Tbl.Size = New System.Drawing.Size(433, 146)
        Me.GridViewAmaliyateLoole_Tbl.TabIndex = 68
        Me.GridViewAmaliyateLoole_Tbl.Text = "RadGridView1"
        '
        'BtnDelete
        '
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(9, 99)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(114, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'BtnAmaliyateLoole_TblInsert
        '
        Me.BtnAmaliyateLoole_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLoole_TblInsert.Location = New System.Drawing.Point(9, 136)
        Me.BtnAmaliyateLoole_TblInsert.Name = "BtnAmaliyateLoole_TblInsert"
        Me.BtnAmaliyateLoole_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLoole_TblInsert.Size = New System.Drawing.Size(114, 31)
        Me.BtnAmaliyateLoole_TblInsert.TabIndex = 66
        Me.BtnAmaliyateLoole_TblInsert.Text = "افزودن"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.RadButton1)
        Me.RadGroupBox1.Controls.Add(Me.RadButton2)
        Me.RadGroupBox1.Controls.Add(Me.GridViewAmaliyateLoole_Mostanadat)
        Me.RadGroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox1.HeaderText = "افزودن مستندات"
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 300)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox1.Size = New System.Drawing.Size(583, 185)
        Me.RadGroupBox1.TabIndex = 73
        Me.RadGroupBox1.Text = "افزودن مستندات"
        '
        'RadButton1
        '
        Me.RadButton1.Image = My.Resources.Resources.Delete
        Me.RadButton1.Location = New System.Drawing.Point(9, 99)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(114, 31)
        Me.RadButton1.TabIndex = 67
        Me.RadButton1.Text = "حذف"
        '
        'RadButton2
        '
        Me.RadButton2.Image = My.Resources.Resources.accept
        Me.RadButton2.Location = New System.Drawing.Point(9, 136)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(114, 31)
        Me.RadButton2.TabIndex = 66
        Me.RadButton2.Text = "افزودن"
        '
        'GridViewAmaliyateLoole_Mostanadat
        '
        Me.GridViewAmaliyateLoole_Mostanadat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewAmaliyateLoole_Mostanadat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAmaliyateLoole_Mostanadat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewAmaliyateLoole_Mostanadat.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewAmaliyateLoole_Mostanadat.ForeColor = System.Drawing.Color.Black
        Me.GridViewAmaliyateLoole_Mostanadat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewAmaliyateLoole_Mostanadat.Location = New System.Drawing.Point(129, 21)
        '
        '
        '
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.AllowAddNewRow = False
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "File_ID"
        GridViewTextBoxColumn5.HeaderText = "File_ID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "File_ID"
        GridViewTextBoxColumn5.Width = 156
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "FileName"
        GridViewTextBoxColumn6.HeaderText = "نام فایل "
        GridViewTextBoxColumn6.Name = "FileName"
        GridViewTextBoxColumn6.Width = 195
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "FilePath"
        GridViewTextBoxColumn7.HeaderText = "مسیر فایل"
        GridViewTextBoxColumn7.Name = "FilePath"
        GridViewTextBoxColumn7.Width = 197
        GridViewTextBoxColumn8.HeaderText = "تاریخ"
        GridViewTextBoxColumn8.Name = "FileDate"
        GridViewTextBoxColumn8.Width = 45
        GridViewTextBoxColumn9.HeaderText = "Extention"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "Ext"
        GridViewTextBoxColumn9.Width = 46
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9})
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.GridViewAmaliyateLoole_Mostanadat.Name = "GridViewAmaliyateLoole_Mostanadat"
        Me.GridViewAmaliyateLoole_Mostanadat.ReadOnly = True
        Me.GridViewAmaliyateLoole_Mostanadat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewAmaliyateLoole_Mostanadat.ShowGroupPanel = False
        Me.GridViewAmaliyateLoole_Mostanadat.Size = New System.Drawing.Size(436, 146)
        Me.GridViewAmaliyateLoole_Mostanadat.TabIndex = 65
        Me.GridViewAmaliyateLoole_Mostanadat.Text = "RadGridView1"
        '
        'BtnAmaliyateLooleSabt
        '
        Me.BtnAmaliyateLooleSabt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateLooleSabt.Enabled = False
        Me.BtnAmaliyateLooleSabt.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLooleSabt.Location = New System.Drawing.Point(12, 491)
        Me.BtnAmaliyateLooleSabt.Name = "BtnAmaliyateLooleSabt"
        Me.BtnAmaliyateLooleSabt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLooleSabt.Size = New System.Drawing.Size(128, 31)
        Me.BtnAmaliyateLooleSabt.TabIndex = 74
        Me.BtnAmaliyateLooleSabt.Text = "ثبت عملیات"
        '
        'TxtAmaliyateLoole_Date
        '
        Me.TxtAmaliyateLoole_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAmaliyateLoole_Date.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAmaliyateLoole_Date.Location = New System.Drawing.Point(166, 246)
        Me.TxtAmaliyateLoole_Date.Name = "TxtAmaliyateLoole_Date"
        Me.TxtAmaliyateLoole_Date.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtAmaliyateLoole_Date.Size = New System.Drawing.Size(338, 21)
        Me.TxtAmaliyateLoole_Date.TabIndex = 75
        '
        'TxtAmaliyateLoole_Tozih
        '
        Me.TxtAmaliyateLoole_Tozih.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAmaliyateLoole_Tozih.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAmaliyateLoole_Tozih.Location = New System.Drawing.Point(166, 273)
        Me.TxtAmaliyateLoole_Tozih.Name = "TxtAmaliyateLoole_Tozih"
        Me.TxtAmaliyateLoole_Tozih.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtAmaliyateLoole_Tozih.Size = New System.Drawing.Size(338, 21)
        Me.TxtAmaliyateLoole_Tozih.TabIndex = 76
        '
        'FrmAmaliyateLooleSabt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 525)
        Me.Controls.Add(Me.TxtAmaliyateLoole_Tozih)
        Me.Controls.Add(Me.TxtAmaliyateLoole_Date)
        Me.Controls.Add(Me.BtnAmaliyateLooleSabt)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.RadGroupBox3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnEntekhabeKarmand)
        Me.Controls.Add(Me.RadTextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DrpAmaliyateLoole)
        Me.Controls.Add(Me.Label4)
        Me.Name = "FrmAmaliyateLooleSabt"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "ثبت عملیات لوله"
        CType(Me.DrpAmaliyateLoole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox3.ResumeLayout(False)
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateLoole_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateLooleSabt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmaliyateLoole_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmaliyateLoole_Tozih, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DrpAmaliyateLoole As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnEntekhabeKarmand As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadTextBox1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnAmaliyateLoole_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewAmaliyateLoole_Mostanadat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnAmaliyateLooleSabt As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtAmaliyateLoole_Date As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents TxtAmaliyateLoole_Tozih As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GridViewAmaliyateLoole_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
End Class
