<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminFaaliyat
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
        Me.GridViewFaaliyat_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.BtnFaaliyat_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.TxtFaaliyate_Title = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTedade_Akse_Morede_niyaz = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCode_Hamahangsazi = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnGroups = New Telerik.WinControls.UI.RadButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        CType(Me.GridViewFaaliyat_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFaaliyat_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnFaaliyat_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFaaliyate_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTedade_Akse_Morede_niyaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.BtnGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewFaaliyat_Tbl
        '
        Me.GridViewFaaliyat_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewFaaliyat_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewFaaliyat_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewFaaliyat_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewFaaliyat_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewFaaliyat_Tbl.Location = New System.Drawing.Point(10, 11)
        '
        '
        '
        Me.GridViewFaaliyat_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewFaaliyat_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Faaliyat_ID"
        GridViewTextBoxColumn1.HeaderText = "Faaliyat_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Faaliyat_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn2.HeaderText = "عنوان"
        GridViewTextBoxColumn2.Name = "Faaliyate_Title"
        GridViewTextBoxColumn2.Width = 136
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.HeaderText = "کد هماهنگ سازی"
        GridViewTextBoxColumn3.Name = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.Width = 136
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Tedade_Akse_Morede_niyaz"
        GridViewTextBoxColumn4.HeaderText = "تعداد مورد نیاز"
        GridViewTextBoxColumn4.Name = "Tedade_Akse_Morede_niyaz"
        GridViewTextBoxColumn4.Width = 135
        Me.GridViewFaaliyat_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
        Me.GridViewFaaliyat_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewFaaliyat_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewFaaliyat_Tbl.Name = "GridViewFaaliyat_Tbl"
        Me.GridViewFaaliyat_Tbl.ReadOnly = True
        Me.GridViewFaaliyat_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewFaaliyat_Tbl.ShowGroupPanel = False
        Me.GridViewFaaliyat_Tbl.Size = New System.Drawing.Size(406, 298)
        Me.GridViewFaaliyat_Tbl.TabIndex = 0
        Me.GridViewFaaliyat_Tbl.Text = "RadGridView1"
        '
        'BtnFaaliyat_TblInsert
        '
        Me.BtnFaaliyat_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFaaliyat_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnFaaliyat_TblInsert.Location = New System.Drawing.Point(288, 414)
        Me.BtnFaaliyat_TblInsert.Name = "BtnFaaliyat_TblInsert"
        Me.BtnFaaliyat_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnFaaliyat_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnFaaliyat_TblInsert.TabIndex = 51
        Me.BtnFaaliyat_TblInsert.Text = "ثبت فعالیت"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(179, 414)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 52
        Me.BtnDelete.Text = "حذف"
        '
        'TxtFaaliyate_Title
        '
        Me.TxtFaaliyate_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFaaliyate_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFaaliyate_Title.Location = New System.Drawing.Point(134, 10)
        Me.TxtFaaliyate_Title.Name = "TxtFaaliyate_Title"
        Me.TxtFaaliyate_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFaaliyate_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtFaaliyate_Title.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(303, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = " عنوان :"
        '
        'TxtTedade_Akse_Morede_niyaz
        '
        Me.TxtTedade_Akse_Morede_niyaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTedade_Akse_Morede_niyaz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTedade_Akse_Morede_niyaz.Location = New System.Drawing.Point(256, 64)
        Me.TxtTedade_Akse_Morede_niyaz.Name = "TxtTedade_Akse_Morede_niyaz"
        Me.TxtTedade_Akse_Morede_niyaz.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtTedade_Akse_Morede_niyaz.Size = New System.Drawing.Size(43, 21)
        Me.TxtTedade_Akse_Morede_niyaz.TabIndex = 56
        Me.TxtTedade_Akse_Morede_niyaz.Text = "3"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(303, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "تعداد عکس :"
        '
        'TxtCode_Hamahangsazi
        '
        Me.TxtCode_Hamahangsazi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCode_Hamahangsazi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCode_Hamahangsazi.Location = New System.Drawing.Point(134, 37)
        Me.TxtCode_Hamahangsazi.Name = "TxtCode_Hamahangsazi"
        Me.TxtCode_Hamahangsazi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCode_Hamahangsazi.Size = New System.Drawing.Size(165, 21)
        Me.TxtCode_Hamahangsazi.TabIndex = 58
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(303, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "کد هماهنگی :"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.BtnGroups)
        Me.RadGroupBox1.Controls.Add(Me.TxtTedade_Akse_Morede_niyaz)
        Me.RadGroupBox1.Controls.Add(Me.TxtCode_Hamahangsazi)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.TxtFaaliyate_Title)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(10, 315)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 93)
        Me.RadGroupBox1.TabIndex = 59
        '
        'BtnGroups
        '
        Me.BtnGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGroups.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnGroups.Image = My.Resources.Resources.بروز_رسانی
        Me.BtnGroups.Location = New System.Drawing.Point(16, 10)
        Me.BtnGroups.Name = "BtnGroups"
        Me.BtnGroups.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnGroups.Size = New System.Drawing.Size(52, 48)
        Me.BtnGroups.TabIndex = 54
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(70, 414)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 53
        Me.RadButton2.Text = "جدید"
        '
        'FrmAdminFaaliyat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 458)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnFaaliyat_TblInsert)
        Me.Controls.Add(Me.GridViewFaaliyat_Tbl)
        Me.Name = "FrmAdminFaaliyat"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تعریف فعالیت"
        CType(Me.GridViewFaaliyat_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFaaliyat_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnFaaliyat_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFaaliyate_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTedade_Akse_Morede_niyaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.BtnGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridViewFaaliyat_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnFaaliyat_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtFaaliyate_Title As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtTedade_Akse_Morede_niyaz As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCode_Hamahangsazi As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnGroups As Telerik.WinControls.UI.RadButton
End Class
