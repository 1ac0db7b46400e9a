<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDaturKar_2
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
        Dim GridViewImageColumn1 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnUpdateMolahezat = New Telerik.WinControls.UI.RadButton()
        Me.Chk_BetartibAnjamShavad = New Telerik.WinControls.UI.RadCheckBox()
        Me.Chk_EjazeyeSodourDarad = New Telerik.WinControls.UI.RadCheckBox()
        Me.BtnAdd_DastureAmal = New Telerik.WinControls.UI.RadButton()
        Me.TxtPMcode = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnEntekhabeKarmand = New Telerik.WinControls.UI.RadButton()
        Me.GridDasturat = New Telerik.WinControls.UI.RadGridView()
        Me.RadTextBox1 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox3.SuspendLayout()
        CType(Me.BtnUpdateMolahezat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chk_BetartibAnjamShavad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chk_EjazeyeSodourDarad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAdd_DastureAmal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPMcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox2.SuspendLayout()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox3.Controls.Add(Me.BtnUpdateMolahezat)
        Me.RadGroupBox3.Controls.Add(Me.Chk_BetartibAnjamShavad)
        Me.RadGroupBox3.Controls.Add(Me.Chk_EjazeyeSodourDarad)
        Me.RadGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox3.HeaderText = "ملزومات"
        Me.RadGroupBox3.Location = New System.Drawing.Point(683, 484)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox3.Size = New System.Drawing.Size(266, 73)
        Me.RadGroupBox3.TabIndex = 9
        Me.RadGroupBox3.Text = "ملزومات"
        '
        'BtnUpdateMolahezat
        '
        Me.BtnUpdateMolahezat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnUpdateMolahezat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdateMolahezat.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnUpdateMolahezat.Location = New System.Drawing.Point(11, 21)
        Me.BtnUpdateMolahezat.Name = "BtnUpdateMolahezat"
        Me.BtnUpdateMolahezat.Size = New System.Drawing.Size(53, 28)
        Me.BtnUpdateMolahezat.TabIndex = 17
        Me.BtnUpdateMolahezat.Text = "ثبت"
        '
        'Chk_BetartibAnjamShavad
        '
        Me.Chk_BetartibAnjamShavad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_BetartibAnjamShavad.Location = New System.Drawing.Point(110, 16)
        Me.Chk_BetartibAnjamShavad.Name = "Chk_BetartibAnjamShavad"
        Me.Chk_BetartibAnjamShavad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Chk_BetartibAnjamShavad.Size = New System.Drawing.Size(151, 19)
        Me.Chk_BetartibAnjamShavad.TabIndex = 18
        Me.Chk_BetartibAnjamShavad.Text = "حتما به ترتیب اجرا شود"
        '
        'Chk_EjazeyeSodourDarad
        '
        Me.Chk_EjazeyeSodourDarad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_EjazeyeSodourDarad.Location = New System.Drawing.Point(69, 41)
        Me.Chk_EjazeyeSodourDarad.Name = "Chk_EjazeyeSodourDarad"
        Me.Chk_EjazeyeSodourDarad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Chk_EjazeyeSodourDarad.Size = New System.Drawing.Size(192, 19)
        Me.Chk_EjazeyeSodourDarad.TabIndex = 17
        Me.Chk_EjazeyeSodourDarad.Text = "اجازه صدور دستور العمل را دارد"
        '
        'BtnAdd_DastureAmal
        '
        Me.BtnAdd_DastureAmal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAdd_DastureAmal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd_DastureAmal.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAdd_DastureAmal.Location = New System.Drawing.Point(18, 21)
        Me.BtnAdd_DastureAmal.Name = "BtnAdd_DastureAmal"
        Me.BtnAdd_DastureAmal.Size = New System.Drawing.Size(113, 28)
        Me.BtnAdd_DastureAmal.TabIndex = 16
        Me.BtnAdd_DastureAmal.Text = "اضافه شود"
        '
        'TxtPMcode
        '
        Me.TxtPMcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMcode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPMcode.Location = New System.Drawing.Point(284, 26)
        Me.TxtPMcode.Name = "TxtPMcode"
        Me.TxtPMcode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtPMcode.Size = New System.Drawing.Size(92, 21)
        Me.TxtPMcode.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(380, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(51, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "کد PM :"
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpFaaliyat.Location = New System.Drawing.Point(458, 26)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(104, 21)
        Me.DrpFaaliyat.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(561, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "عنوان فعالیت :"
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox2.Controls.Add(Me.BtnAdd_DastureAmal)
        Me.RadGroupBox2.Controls.Add(Me.TxtPMcode)
        Me.RadGroupBox2.Controls.Add(Me.Label2)
        Me.RadGroupBox2.Controls.Add(Me.DrpFaaliyat)
        Me.RadGroupBox2.Controls.Add(Me.Label4)
        Me.RadGroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox2.HeaderText = "دستورجدید"
        Me.RadGroupBox2.Location = New System.Drawing.Point(12, 484)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox2.Size = New System.Drawing.Size(668, 73)
        Me.RadGroupBox2.TabIndex = 8
        Me.RadGroupBox2.Text = "دستورجدید"
        '
        'BtnEntekhabeKarmand
        '
        Me.BtnEntekhabeKarmand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEntekhabeKarmand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntekhabeKarmand.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEntekhabeKarmand.Location = New System.Drawing.Point(215, 25)
        Me.BtnEntekhabeKarmand.Name = "BtnEntekhabeKarmand"
        Me.BtnEntekhabeKarmand.Size = New System.Drawing.Size(157, 21)
        Me.BtnEntekhabeKarmand.TabIndex = 15
        Me.BtnEntekhabeKarmand.Text = "انتخاب کارمند / تبلت"
        '
        'GridDasturat
        '
        Me.GridDasturat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridDasturat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridDasturat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridDasturat.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridDasturat.ForeColor = System.Drawing.Color.Black
        Me.GridDasturat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridDasturat.Location = New System.Drawing.Point(12, 91)
        '
        '
        '
        Me.GridDasturat.MasterTemplate.AllowAddNewRow = False
        Me.GridDasturat.MasterTemplate.AutoGenerateColumns = False
        Me.GridDasturat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Dastour_ID"
        GridViewTextBoxColumn1.HeaderText = "Dastour_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "column1"
        GridViewImageColumn1.EnableExpressionEditor = False
        GridViewImageColumn1.FieldName = "Img_Vaziyat"
        GridViewImageColumn1.HeaderText = "وضعیت"
        GridViewImageColumn1.Name = "Img_Vaziyat"
        GridViewImageColumn1.SortOrder = Telerik.WinControls.UI.RadSortOrder.None
        GridViewImageColumn1.Width = 89
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn2.HeaderText = "فعالیت"
        GridViewTextBoxColumn2.Name = "column2"
        GridViewTextBoxColumn2.Width = 147
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Sherkat_Title"
        GridViewTextBoxColumn3.HeaderText = "شرکت / پیمانکار"
        GridViewTextBoxColumn3.Name = "column3"
        GridViewTextBoxColumn3.Width = 222
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "NameFamily"
        GridViewTextBoxColumn4.HeaderText = "نام و خانوادگی مجری"
        GridViewTextBoxColumn4.Name = "column4"
        GridViewTextBoxColumn4.Width = 147
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Gajet_Title"
        GridViewTextBoxColumn5.HeaderText = "گجت"
        GridViewTextBoxColumn5.Name = "column5"
        GridViewTextBoxColumn5.Width = 110
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "PM_Code"
        GridViewTextBoxColumn6.HeaderText = "کد PM"
        GridViewTextBoxColumn6.Name = "column6"
        GridViewTextBoxColumn6.Width = 147
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Vista_Tag"
        GridViewTextBoxColumn7.HeaderText = "تگ ویستا"
        GridViewTextBoxColumn7.Name = "column7"
        GridViewTextBoxColumn7.Width = 80
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Vaziyat"
        GridViewTextBoxColumn8.HeaderText = "وضعیت"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "Vaziyat"
        GridViewTextBoxColumn8.Width = 63
        Me.GridDasturat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewImageColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8})
        Me.GridDasturat.MasterTemplate.ShowRowHeaderColumn = False
        SortDescriptor1.PropertyName = "Img_Vaziyat"
        Me.GridDasturat.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        Me.GridDasturat.MasterTemplate.ViewDefinition = GridViewDefinition1
        Me.GridDasturat.Name = "GridDasturat"
        Me.GridDasturat.ReadOnly = True
        Me.GridDasturat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridDasturat.ShowGroupPanel = False
        Me.GridDasturat.Size = New System.Drawing.Size(937, 387)
        Me.GridDasturat.TabIndex = 7
        Me.GridDasturat.Text = "RadGridView1"
        Me.GridDasturat.ThemeName = "ControlDefault"
        '
        'RadTextBox1
        '
        Me.RadTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadTextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTextBox1.Location = New System.Drawing.Point(378, 25)
        Me.RadTextBox1.Name = "RadTextBox1"
        Me.RadTextBox1.ReadOnly = True
        Me.RadTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadTextBox1.Size = New System.Drawing.Size(479, 21)
        Me.RadTextBox1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(860, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "مجری : "
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.RadButton1)
        Me.RadGroupBox1.Controls.Add(Me.BtnEntekhabeKarmand)
        Me.RadGroupBox1.Controls.Add(Me.RadTextBox1)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(937, 73)
        Me.RadGroupBox1.TabIndex = 6
        '
        'RadButton1
        '
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.Image = My.Resources.Resources.excel_1
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButton1.Location = New System.Drawing.Point(9, 8)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(56, 58)
        Me.RadButton1.TabIndex = 16
        Me.RadButton1.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'FrmDaturKar_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(961, 569)
        Me.Controls.Add(Me.RadGroupBox3)
        Me.Controls.Add(Me.RadGroupBox2)
        Me.Controls.Add(Me.GridDasturat)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Name = "FrmDaturKar_2"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "صدور دستور کار"
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox3.ResumeLayout(False)
        Me.RadGroupBox3.PerformLayout()
        CType(Me.BtnUpdateMolahezat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chk_BetartibAnjamShavad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chk_EjazeyeSodourDarad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAdd_DastureAmal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPMcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox2.ResumeLayout(False)
        Me.RadGroupBox2.PerformLayout()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnUpdateMolahezat As Telerik.WinControls.UI.RadButton
    Friend WithEvents Chk_BetartibAnjamShavad As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Chk_EjazeyeSodourDarad As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents BtnAdd_DastureAmal As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtPMcode As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadGroupBox2 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnEntekhabeKarmand As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridDasturat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadTextBox1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
