<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminAddFeild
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
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GroupDescriptor2 As Telerik.WinControls.Data.GroupDescriptor = New Telerik.WinControls.Data.GroupDescriptor()
        Dim SortDescriptor2 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.TxtFeild = New Telerik.WinControls.UI.RadTextBox()
        Me.GridDasturat = New Telerik.WinControls.UI.RadGridView()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DrpBakhsh = New Telerik.WinControls.UI.RadDropDownList()
        Me.Group1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DrpFieldType = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.RadButton5 = New Telerik.WinControls.UI.RadButton()
        Me.TxtVazn = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNomre = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.TxtFeild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpBakhsh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group1.SuspendLayout()
        CType(Me.DrpFieldType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtVazn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNomre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtFeild
        '
        Me.TxtFeild.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFeild.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFeild.Location = New System.Drawing.Point(243, 13)
        Me.TxtFeild.Name = "TxtFeild"
        Me.TxtFeild.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFeild.Size = New System.Drawing.Size(126, 21)
        Me.TxtFeild.TabIndex = 16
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
        Me.GridDasturat.Location = New System.Drawing.Point(12, 92)
        '
        '
        '
        Me.GridDasturat.MasterTemplate.AllowAddNewRow = False
        Me.GridDasturat.MasterTemplate.AutoGenerateColumns = False
        Me.GridDasturat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn2.HeaderText = "عنوان فعالیت"
        GridViewTextBoxColumn2.Name = "Faaliyate_Title"
        GridViewTextBoxColumn2.Width = 109
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Bakhsh_Title"
        GridViewTextBoxColumn3.HeaderText = "بخش"
        GridViewTextBoxColumn3.Name = "Bakhsh_Title"
        GridViewTextBoxColumn3.Width = 128
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Field"
        GridViewTextBoxColumn4.HeaderText = "عنوان فیلد"
        GridViewTextBoxColumn4.Name = "Field"
        GridViewTextBoxColumn4.Width = 217
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Field_Type_Title"
        GridViewTextBoxColumn5.HeaderText = "نوع فیلد"
        GridViewTextBoxColumn5.Name = "Field_Type_Title"
        GridViewTextBoxColumn5.Width = 134
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "Has_default_Value"
        GridViewTextBoxColumn6.HeaderText = "مقدار پیش فرض"
        GridViewTextBoxColumn6.Name = "Has_default_Value"
        GridViewTextBoxColumn6.Width = 95
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Faaliyat_Fields_ID"
        GridViewTextBoxColumn7.HeaderText = "Faaliyat_Fields_ID"
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.Name = "Faaliyat_Fields_ID"
        GridViewTextBoxColumn7.Width = 45
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Faaliyat_ID"
        GridViewTextBoxColumn8.HeaderText = "Faaliyat_ID"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "Faaliyat_ID"
        GridViewTextBoxColumn8.Width = 46
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "Field_Type"
        GridViewTextBoxColumn9.HeaderText = "Field_Type"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "Field_Type"
        GridViewTextBoxColumn9.Width = 73
        GridViewTextBoxColumn10.FieldName = "Vazn"
        GridViewTextBoxColumn10.HeaderText = "وزن"
        GridViewTextBoxColumn10.Name = "Vazn"
        GridViewTextBoxColumn10.Width = 49
        GridViewTextBoxColumn1.FieldName = "Nomre"
        GridViewTextBoxColumn1.HeaderText = "نمره"
        GridViewTextBoxColumn1.Name = "Nomre"
        GridViewTextBoxColumn1.Width = 52
        Me.GridDasturat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn1})
        SortDescriptor2.PropertyName = "Faaliyate_Title"
        GroupDescriptor2.GroupNames.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor2})
        Me.GridDasturat.MasterTemplate.GroupDescriptors.AddRange(New Telerik.WinControls.Data.GroupDescriptor() {GroupDescriptor2})
        Me.GridDasturat.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridDasturat.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.GridDasturat.Name = "GridDasturat"
        Me.GridDasturat.ReadOnly = True
        Me.GridDasturat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridDasturat.ShowGroupPanel = False
        Me.GridDasturat.Size = New System.Drawing.Size(693, 388)
        Me.GridDasturat.TabIndex = 43
        Me.GridDasturat.Text = "RadGridView1"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = My.Resources.Resources.accept
        Me.BtnSave.Location = New System.Drawing.Point(594, 486)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(112, 31)
        Me.BtnSave.TabIndex = 41
        Me.BtnSave.Text = "ثبت"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(372, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "عنوان فیلد :"
        '
        'DrpBakhsh
        '
        Me.DrpBakhsh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpBakhsh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpBakhsh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpBakhsh.Location = New System.Drawing.Point(505, 42)
        Me.DrpBakhsh.Name = "DrpBakhsh"
        Me.DrpBakhsh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpBakhsh.Size = New System.Drawing.Size(126, 21)
        Me.DrpBakhsh.TabIndex = 14
        '
        'Group1
        '
        Me.Group1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group1.Controls.Add(Me.TxtNomre)
        Me.Group1.Controls.Add(Me.Label6)
        Me.Group1.Controls.Add(Me.TxtVazn)
        Me.Group1.Controls.Add(Me.Label5)
        Me.Group1.Controls.Add(Me.DrpFieldType)
        Me.Group1.Controls.Add(Me.Label3)
        Me.Group1.Controls.Add(Me.TxtFeild)
        Me.Group1.Controls.Add(Me.Label2)
        Me.Group1.Controls.Add(Me.DrpBakhsh)
        Me.Group1.Controls.Add(Me.Label1)
        Me.Group1.Controls.Add(Me.DrpFaaliyat)
        Me.Group1.Controls.Add(Me.Label4)
        Me.Group1.HeaderText = ""
        Me.Group1.Location = New System.Drawing.Point(12, 12)
        Me.Group1.Name = "Group1"
        Me.Group1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group1.Size = New System.Drawing.Size(694, 74)
        Me.Group1.TabIndex = 44
        '
        'DrpFieldType
        '
        Me.DrpFieldType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFieldType.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFieldType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadListDataItem1.Text = "چک باکس"
        RadListDataItem2.Text = "رادیو باتون"
        RadListDataItem3.Text = "جعبه متن"
        Me.DrpFieldType.Items.Add(RadListDataItem1)
        Me.DrpFieldType.Items.Add(RadListDataItem2)
        Me.DrpFieldType.Items.Add(RadListDataItem3)
        Me.DrpFieldType.Location = New System.Drawing.Point(243, 42)
        Me.DrpFieldType.Name = "DrpFieldType"
        Me.DrpFieldType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFieldType.Size = New System.Drawing.Size(126, 21)
        Me.DrpFieldType.TabIndex = 44
        Me.DrpFieldType.Text = "چک باکس"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(368, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "نوع فیلد :"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(630, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "بخش :"
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpFaaliyat.Location = New System.Drawing.Point(505, 13)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(126, 21)
        Me.DrpFaaliyat.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(630, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(53, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "فعالیت :"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Location = New System.Drawing.Point(12, 486)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(112, 31)
        Me.RadButton1.TabIndex = 42
        Me.RadButton1.Text = "مشاهده فرم"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(499, 486)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(89, 31)
        Me.BtnDelete.TabIndex = 42
        Me.BtnDelete.Text = "حذف"
        '
        'RadButton5
        '
        Me.RadButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton5.Image = My.Resources.Resources.images__1_
        Me.RadButton5.Location = New System.Drawing.Point(384, 486)
        Me.RadButton5.Name = "RadButton5"
        Me.RadButton5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton5.Size = New System.Drawing.Size(109, 31)
        Me.RadButton5.TabIndex = 43
        Me.RadButton5.Text = "جدید"
        '
        'TxtVazn
        '
        Me.TxtVazn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtVazn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVazn.Location = New System.Drawing.Point(34, 13)
        Me.TxtVazn.Name = "TxtVazn"
        Me.TxtVazn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtVazn.Size = New System.Drawing.Size(126, 21)
        Me.TxtVazn.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(163, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "وزن :"
        '
        'TxtNomre
        '
        Me.TxtNomre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNomre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNomre.Location = New System.Drawing.Point(34, 40)
        Me.TxtNomre.Name = "TxtNomre"
        Me.TxtNomre.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtNomre.Size = New System.Drawing.Size(126, 21)
        Me.TxtNomre.TabIndex = 48
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(163, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "نمره :"
        '
        'FrmAdminAddFeild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 540)
        Me.Controls.Add(Me.RadButton5)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.GridDasturat)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.BtnSave)
        Me.Name = "FrmAdminAddFeild"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ساخت فرم"
        CType(Me.TxtFeild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpBakhsh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        CType(Me.DrpFieldType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtVazn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNomre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtFeild As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GridDasturat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DrpBakhsh As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Group1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DrpFieldType As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton5 As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtNomre As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtVazn As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
