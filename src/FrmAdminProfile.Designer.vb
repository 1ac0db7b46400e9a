<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminProfile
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
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.GridViewPersonal_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.Group1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TxtFname = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DrpNavahi = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DrpManategh = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DrpSherkat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton5 = New Telerik.WinControls.UI.RadButton()
        CType(Me.GridViewPersonal_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPersonal_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group1.SuspendLayout()
        CType(Me.TxtFname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpSherkat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewPersonal_Tbl
        '
        Me.GridViewPersonal_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridViewPersonal_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPersonal_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewPersonal_Tbl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridViewPersonal_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersonal_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewPersonal_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        '
        '
        Me.GridViewPersonal_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewPersonal_Tbl.MasterTemplate.AutoGenerateColumns = False
        Me.GridViewPersonal_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Profile_ID"
        GridViewTextBoxColumn1.HeaderText = "Profile_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Profile_ID"
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Personal_ID"
        GridViewTextBoxColumn2.HeaderText = "Personal_ID"
        GridViewTextBoxColumn2.IsVisible = False
        GridViewTextBoxColumn2.Name = "Personal_ID"
        GridViewTextBoxColumn2.Width = 90
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Mantaghe_ID"
        GridViewTextBoxColumn3.HeaderText = "Mantaghe_ID"
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.Name = "Mantaghe_ID"
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Sherkat_ID"
        GridViewTextBoxColumn4.HeaderText = "Sherkat_ID"
        GridViewTextBoxColumn4.IsVisible = False
        GridViewTextBoxColumn4.Name = "Sherkat_ID"
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Name_Family"
        GridViewTextBoxColumn5.HeaderText = "نام و خانوادگی"
        GridViewTextBoxColumn5.Name = "Name_Family"
        GridViewTextBoxColumn5.Width = 246
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "Sherkat_Title"
        GridViewTextBoxColumn6.HeaderText = "شرکت"
        GridViewTextBoxColumn6.Name = "Sherkat_Title"
        GridViewTextBoxColumn6.SortOrder = Telerik.WinControls.UI.RadSortOrder.Ascending
        GridViewTextBoxColumn6.Width = 199
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Noe_Sherkat"
        GridViewTextBoxColumn7.HeaderText = "نوع شرکت"
        GridViewTextBoxColumn7.Name = "Noe_Sherkat"
        GridViewTextBoxColumn7.Width = 201
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn8.HeaderText = "منطقه"
        GridViewTextBoxColumn8.Name = "Mantaghe_Title"
        GridViewTextBoxColumn8.Width = 155
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn9.HeaderText = "ناحیه"
        GridViewTextBoxColumn9.Name = "Nahiye_Title"
        GridViewTextBoxColumn9.Width = 172
        GridViewTextBoxColumn10.EnableExpressionEditor = False
        GridViewTextBoxColumn10.FieldName = "Nahiye_ID"
        GridViewTextBoxColumn10.HeaderText = "Nahiye_ID"
        GridViewTextBoxColumn10.IsVisible = False
        GridViewTextBoxColumn10.Name = "Nahiye_ID"
        GridViewTextBoxColumn10.Width = 41
        Me.GridViewPersonal_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10})
        Me.GridViewPersonal_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        SortDescriptor1.PropertyName = "Sherkat_Title"
        Me.GridViewPersonal_Tbl.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        Me.GridViewPersonal_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewPersonal_Tbl.Name = "GridViewPersonal_Tbl"
        Me.GridViewPersonal_Tbl.ReadOnly = True
        Me.GridViewPersonal_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewPersonal_Tbl.ShowGroupPanel = False
        Me.GridViewPersonal_Tbl.Size = New System.Drawing.Size(970, 314)
        Me.GridViewPersonal_Tbl.TabIndex = 52
        Me.GridViewPersonal_Tbl.Text = "RadGridView1"
        '
        'Group1
        '
        Me.Group1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group1.Controls.Add(Me.TxtFname)
        Me.Group1.Controls.Add(Me.Label4)
        Me.Group1.Controls.Add(Me.DrpNavahi)
        Me.Group1.Controls.Add(Me.Label3)
        Me.Group1.Controls.Add(Me.DrpManategh)
        Me.Group1.Controls.Add(Me.Label1)
        Me.Group1.Controls.Add(Me.DrpSherkat)
        Me.Group1.Controls.Add(Me.Label2)
        Me.Group1.HeaderText = ""
        Me.Group1.Location = New System.Drawing.Point(12, 332)
        Me.Group1.Name = "Group1"
        Me.Group1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group1.Size = New System.Drawing.Size(970, 55)
        Me.Group1.TabIndex = 56
        '
        'TxtFname
        '
        Me.TxtFname.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtFname.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFname.Location = New System.Drawing.Point(729, 18)
        Me.TxtFname.Name = "TxtFname"
        Me.TxtFname.ReadOnly = True
        Me.TxtFname.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFname.Size = New System.Drawing.Size(127, 21)
        Me.TxtFname.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(858, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(97, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "نام و خانوادگی :"
        '
        'DrpNavahi
        '
        Me.DrpNavahi.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DrpNavahi.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpNavahi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpNavahi.Location = New System.Drawing.Point(267, 18)
        Me.DrpNavahi.Name = "DrpNavahi"
        Me.DrpNavahi.Size = New System.Drawing.Size(118, 21)
        Me.DrpNavahi.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(387, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "ناحیه :"
        '
        'DrpManategh
        '
        Me.DrpManategh.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DrpManategh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpManategh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpManategh.Location = New System.Drawing.Point(498, 18)
        Me.DrpManategh.Name = "DrpManategh"
        Me.DrpManategh.Size = New System.Drawing.Size(118, 21)
        Me.DrpManategh.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(618, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "منطقه :"
        '
        'DrpSherkat
        '
        Me.DrpSherkat.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DrpSherkat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpSherkat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpSherkat.Location = New System.Drawing.Point(31, 18)
        Me.DrpSherkat.Name = "DrpSherkat"
        Me.DrpSherkat.Size = New System.Drawing.Size(118, 21)
        Me.DrpSherkat.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(151, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "شرکت : "
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = Global.MiveRa.My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(775, 393)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(89, 31)
        Me.BtnDelete.TabIndex = 54
        Me.BtnDelete.Text = "حذف"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = Global.MiveRa.My.Resources.Resources.accept
        Me.BtnSave.Location = New System.Drawing.Point(870, 393)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(112, 31)
        Me.BtnSave.TabIndex = 53
        Me.BtnSave.Text = "ثبت"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Image = Global.MiveRa.My.Resources.Resources.images__2_
        Me.RadButton1.Location = New System.Drawing.Point(463, 393)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(191, 31)
        Me.RadButton1.TabIndex = 57
        Me.RadButton1.Text = "تعیین سطح دسترسی"
        '
        'RadButton5
        '
        Me.RadButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton5.Image = Global.MiveRa.My.Resources.Resources.images__1_
        Me.RadButton5.Location = New System.Drawing.Point(660, 393)
        Me.RadButton5.Name = "RadButton5"
        Me.RadButton5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton5.Size = New System.Drawing.Size(109, 31)
        Me.RadButton5.TabIndex = 58
        Me.RadButton5.Text = "جدید"
        '
        'FrmAdminProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 436)
        Me.Controls.Add(Me.RadButton5)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.GridViewPersonal_Tbl)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Name = "FrmAdminProfile"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پروفایل سطح دسترسی"
        CType(Me.GridViewPersonal_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPersonal_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        CType(Me.TxtFname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpSherkat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridViewPersonal_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Group1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DrpNavahi As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DrpManategh As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DrpSherkat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFname As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton5 As Telerik.WinControls.UI.RadButton
End Class
