<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminAccessLevel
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
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn3 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn4 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.GridDasturat = New Telerik.WinControls.UI.RadGridView()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnCheckAll = New Telerik.WinControls.UI.RadButton()
        Me.BtnUncheckAll = New Telerik.WinControls.UI.RadButton()
        Me.DrpRole = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnCheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnUncheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpRole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridDasturat
        '
        Me.GridDasturat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridDasturat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridDasturat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridDasturat.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridDasturat.ForeColor = System.Drawing.Color.Black
        Me.GridDasturat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridDasturat.Location = New System.Drawing.Point(12, 34)
        '
        '
        '
        Me.GridDasturat.MasterTemplate.AllowAddNewRow = False
        Me.GridDasturat.MasterTemplate.AutoGenerateColumns = False
        Me.GridDasturat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Froms_id"
        GridViewTextBoxColumn1.HeaderText = "ردیف"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Froms_id"
        GridViewTextBoxColumn1.Width = 125
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Title"
        GridViewTextBoxColumn2.HeaderText = "عنوان نقش"
        GridViewTextBoxColumn2.Name = "Title"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 264
        GridViewCheckBoxColumn1.AllowSort = False
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.FieldName = "View_data"
        GridViewCheckBoxColumn1.HeaderText = "مشاهده"
        GridViewCheckBoxColumn1.MinWidth = 20
        GridViewCheckBoxColumn1.Name = "View_data"
        GridViewCheckBoxColumn1.Width = 47
        GridViewCheckBoxColumn2.AllowSort = False
        GridViewCheckBoxColumn2.EnableExpressionEditor = False
        GridViewCheckBoxColumn2.FieldName = "Insert_data"
        GridViewCheckBoxColumn2.HeaderText = "اضافه"
        GridViewCheckBoxColumn2.MinWidth = 20
        GridViewCheckBoxColumn2.Name = "Insert_data"
        GridViewCheckBoxColumn2.Width = 66
        GridViewCheckBoxColumn3.AllowSort = False
        GridViewCheckBoxColumn3.EnableExpressionEditor = False
        GridViewCheckBoxColumn3.FieldName = "Update_data"
        GridViewCheckBoxColumn3.HeaderText = "ویرایش"
        GridViewCheckBoxColumn3.MinWidth = 20
        GridViewCheckBoxColumn3.Name = "Update_data"
        GridViewCheckBoxColumn3.Width = 66
        GridViewCheckBoxColumn4.AllowSort = False
        GridViewCheckBoxColumn4.EnableExpressionEditor = False
        GridViewCheckBoxColumn4.FieldName = "Delete_data"
        GridViewCheckBoxColumn4.HeaderText = "حذف"
        GridViewCheckBoxColumn4.MinWidth = 20
        GridViewCheckBoxColumn4.Name = "Delete_data"
        GridViewCheckBoxColumn4.SortOrder = Telerik.WinControls.UI.RadSortOrder.None
        GridViewCheckBoxColumn4.Width = 46
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "AL_ID"
        GridViewTextBoxColumn3.HeaderText = "AL_ID"
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.Name = "AL_ID"
        GridViewTextBoxColumn3.Width = 44
        Me.GridDasturat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewCheckBoxColumn1, GridViewCheckBoxColumn2, GridViewCheckBoxColumn3, GridViewCheckBoxColumn4, GridViewTextBoxColumn3})
        Me.GridDasturat.MasterTemplate.EnableSorting = False
        Me.GridDasturat.MasterTemplate.ShowRowHeaderColumn = False
        SortDescriptor1.PropertyName = "Delete_data"
        Me.GridDasturat.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        Me.GridDasturat.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridDasturat.Name = "GridDasturat"
        Me.GridDasturat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridDasturat.ShowGroupPanel = False
        Me.GridDasturat.Size = New System.Drawing.Size(486, 435)
        Me.GridDasturat.TabIndex = 55
        Me.GridDasturat.Text = "RadGridView1"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = My.Resources.Resources.accept
        Me.BtnSave.Location = New System.Drawing.Point(331, 477)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(167, 41)
        Me.BtnSave.TabIndex = 56
        Me.BtnSave.Text = "ثبت"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Enabled = False
        Me.BtnDelete.Location = New System.Drawing.Point(228, 477)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(97, 41)
        Me.BtnDelete.TabIndex = 58
        Me.BtnDelete.Text = "انصراف"
        '
        'BtnCheckAll
        '
        Me.BtnCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCheckAll.Image = My.Resources.Resources.Check2
        Me.BtnCheckAll.Location = New System.Drawing.Point(12, 475)
        Me.BtnCheckAll.Name = "BtnCheckAll"
        Me.BtnCheckAll.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnCheckAll.Size = New System.Drawing.Size(24, 24)
        Me.BtnCheckAll.TabIndex = 57
        '
        'BtnUncheckAll
        '
        Me.BtnUncheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUncheckAll.Image = My.Resources.Resources.Uncheck1
        Me.BtnUncheckAll.Location = New System.Drawing.Point(42, 475)
        Me.BtnUncheckAll.Name = "BtnUncheckAll"
        Me.BtnUncheckAll.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnUncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.BtnUncheckAll.TabIndex = 58
        '
        'DrpRole
        '
        Me.DrpRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpRole.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpRole.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadListDataItem1.Text = "شخصی سازی شده"
        RadListDataItem2.Text = "مدیر ارشد (پیشفرض)"
        RadListDataItem3.Text = "بازرس ارشد (پیشفرض)"
        RadListDataItem4.Text = "بازرس (پیشفرض)"
        RadListDataItem5.Text = "کارمند (پیشفرض)"
        Me.DrpRole.Items.Add(RadListDataItem1)
        Me.DrpRole.Items.Add(RadListDataItem2)
        Me.DrpRole.Items.Add(RadListDataItem3)
        Me.DrpRole.Items.Add(RadListDataItem4)
        Me.DrpRole.Items.Add(RadListDataItem5)
        Me.DrpRole.Location = New System.Drawing.Point(254, 7)
        Me.DrpRole.Name = "DrpRole"
        Me.DrpRole.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpRole.Size = New System.Drawing.Size(197, 21)
        Me.DrpRole.TabIndex = 60
        Me.DrpRole.Text = "شخصی سازی شده"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(453, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "نقش :"
        '
        'FrmAdminAccessLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 530)
        Me.Controls.Add(Me.DrpRole)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnUncheckAll)
        Me.Controls.Add(Me.BtnCheckAll)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GridDasturat)
        Me.Name = "FrmAdminAccessLevel"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "سطوح دسترسی"
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnCheckAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnUncheckAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpRole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridDasturat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnCheckAll As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnUncheckAll As Telerik.WinControls.UI.RadButton
    Friend WithEvents DrpRole As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
