<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDastourManhoolMap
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
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn24 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.GridViewAmaliyateManhool_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.BtnAmaliyateLooleSabt = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnAmaliyateManhool_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnEntekhabeKarmand = New Telerik.WinControls.UI.RadButton()
        Me.RadTextBox1 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.GridViewAmaliyateManhool_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateManhool_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateLooleSabt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox3.SuspendLayout()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateManhool_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewAmaliyateManhool_Tbl
        '
        Me.GridViewAmaliyateManhool_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewAmaliyateManhool_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAmaliyateManhool_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewAmaliyateManhool_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewAmaliyateManhool_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewAmaliyateManhool_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewAmaliyateManhool_Tbl.Location = New System.Drawing.Point(129, 21)
        '
        '
        '
        Me.GridViewAmaliyateManhool_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewAmaliyateManhool_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "VistaTag"
        GridViewTextBoxColumn8.HeaderText = "VistaTag"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "VistaTag"
        GridViewTextBoxColumn8.Width = 156
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "CodePM"
        GridViewTextBoxColumn9.HeaderText = "کد PM"
        GridViewTextBoxColumn9.Name = "CodePM"
        GridViewTextBoxColumn9.Width = 402
        GridViewTextBoxColumn24.FieldName = "Archive_id"
        GridViewTextBoxColumn24.HeaderText = "Archive_id"
        GridViewTextBoxColumn24.IsVisible = False
        GridViewTextBoxColumn24.Name = "Archive_id"
        GridViewTextBoxColumn24.Width = 45
        Me.GridViewAmaliyateManhool_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn24})
        Me.GridViewAmaliyateManhool_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewAmaliyateManhool_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewAmaliyateManhool_Tbl.Name = "GridViewAmaliyateManhool_Tbl"
        Me.GridViewAmaliyateManhool_Tbl.ReadOnly = True
        Me.GridViewAmaliyateManhool_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewAmaliyateManhool_Tbl.ShowGroupPanel = False
        Me.GridViewAmaliyateManhool_Tbl.Size = New System.Drawing.Size(403, 146)
        Me.GridViewAmaliyateManhool_Tbl.TabIndex = 68
        Me.GridViewAmaliyateManhool_Tbl.Text = "RadGridView1"
        '
        'BtnAmaliyateLooleSabt
        '
        Me.BtnAmaliyateLooleSabt.Enabled = False
        Me.BtnAmaliyateLooleSabt.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLooleSabt.Location = New System.Drawing.Point(10, 273)
        Me.BtnAmaliyateLooleSabt.Name = "BtnAmaliyateLooleSabt"
        Me.BtnAmaliyateLooleSabt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLooleSabt.Size = New System.Drawing.Size(128, 31)
        Me.BtnAmaliyateLooleSabt.TabIndex = 86
        Me.BtnAmaliyateLooleSabt.Text = "ثبت عملیات"
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox3.Controls.Add(Me.GridViewAmaliyateManhool_Tbl)
        Me.RadGroupBox3.Controls.Add(Me.BtnDelete)
        Me.RadGroupBox3.Controls.Add(Me.BtnAmaliyateManhool_TblInsert)
        Me.RadGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGroupBox3.HeaderText = "انتخاب منهول ها"
        Me.RadGroupBox3.Location = New System.Drawing.Point(10, 2)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGroupBox3.Size = New System.Drawing.Size(540, 185)
        Me.RadGroupBox3.TabIndex = 84
        Me.RadGroupBox3.Text = "انتخاب منهول ها"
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
        'BtnAmaliyateManhool_TblInsert
        '
        Me.BtnAmaliyateManhool_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateManhool_TblInsert.Location = New System.Drawing.Point(9, 136)
        Me.BtnAmaliyateManhool_TblInsert.Name = "BtnAmaliyateManhool_TblInsert"
        Me.BtnAmaliyateManhool_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateManhool_TblInsert.Size = New System.Drawing.Size(114, 31)
        Me.BtnAmaliyateManhool_TblInsert.TabIndex = 66
        Me.BtnAmaliyateManhool_TblInsert.Text = "افزودن"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(465, 246)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "تاریخ : "
        '
        'BtnEntekhabeKarmand
        '
        Me.BtnEntekhabeKarmand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntekhabeKarmand.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEntekhabeKarmand.Location = New System.Drawing.Point(10, 193)
        Me.BtnEntekhabeKarmand.Name = "BtnEntekhabeKarmand"
        Me.BtnEntekhabeKarmand.Size = New System.Drawing.Size(148, 21)
        Me.BtnEntekhabeKarmand.TabIndex = 81
        Me.BtnEntekhabeKarmand.Text = "انتخاب کارمند / تبلت"
        '
        'RadTextBox1
        '
        Me.RadTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadTextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTextBox1.Location = New System.Drawing.Point(164, 193)
        Me.RadTextBox1.Name = "RadTextBox1"
        Me.RadTextBox1.ReadOnly = True
        Me.RadTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadTextBox1.Size = New System.Drawing.Size(295, 21)
        Me.RadTextBox1.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(465, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "مجری : "
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpFaaliyat.Location = New System.Drawing.Point(121, 220)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(338, 21)
        Me.DrpFaaliyat.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(465, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "عنوان فعالیت :"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(121, 247)
        Me.MaskedTextBox1.Mask = "####/##/##"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(338, 20)
        Me.MaskedTextBox1.TabIndex = 90
        '
        'RadButton1
        '
        Me.RadButton1.Enabled = False
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadButton1.Location = New System.Drawing.Point(10, 247)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(105, 21)
        Me.RadButton1.TabIndex = 91
        Me.RadButton1.Text = "نمایش دستورات"
        '
        'FrmDastourManhoolMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 314)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.DrpFaaliyat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnAmaliyateLooleSabt)
        Me.Controls.Add(Me.RadGroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnEntekhabeKarmand)
        Me.Controls.Add(Me.RadTextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "FrmDastourManhoolMap"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "صدور دستور کار از نقشه"
        CType(Me.GridViewAmaliyateManhool_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateManhool_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateLooleSabt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox3.ResumeLayout(False)
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateManhool_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridViewAmaliyateManhool_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnAmaliyateLooleSabt As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnAmaliyateManhool_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnEntekhabeKarmand As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadTextBox1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
