<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminSherkat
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnSherkat_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.GridViewSherkat_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DrpManategh = New Telerik.WinControls.UI.RadDropDownList()
        Me.DrpNavahi = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSherkat_Title = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnSherkat_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSherkat_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSherkat_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.TxtSherkat_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(60, 411)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 73
        Me.RadButton2.Text = "جدید"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(169, 411)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 72
        Me.BtnDelete.Text = "حذف"
        '
        'BtnSherkat_TblInsert
        '
        Me.BtnSherkat_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSherkat_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnSherkat_TblInsert.Location = New System.Drawing.Point(278, 411)
        Me.BtnSherkat_TblInsert.Name = "BtnSherkat_TblInsert"
        Me.BtnSherkat_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSherkat_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnSherkat_TblInsert.TabIndex = 71
        Me.BtnSherkat_TblInsert.Text = "ثبت شرکت"
        '
        'GridViewSherkat_Tbl
        '
        Me.GridViewSherkat_Tbl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewSherkat_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSherkat_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewSherkat_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewSherkat_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewSherkat_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewSherkat_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        '
        '
        Me.GridViewSherkat_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewSherkat_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "Sherkat_ID"
        GridViewTextBoxColumn1.HeaderText = "Sherkat_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Sherkat_ID"
        GridViewTextBoxColumn1.Width = 44
        GridViewTextBoxColumn2.FieldName = "Sherkat_Title"
        GridViewTextBoxColumn2.HeaderText = "نام شرکت"
        GridViewTextBoxColumn2.Name = "Sherkat_Title"
        GridViewTextBoxColumn2.Width = 157
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Nahiye_ID"
        GridViewTextBoxColumn3.HeaderText = "Nahiye_ID"
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.Name = "Nahiye_ID"
        GridViewTextBoxColumn3.Width = 156
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn4.HeaderText = "نام ناحیه"
        GridViewTextBoxColumn4.Name = "Nahiye_Title"
        GridViewTextBoxColumn4.Width = 117
        GridViewTextBoxColumn5.FieldName = "Mantaghe_ID"
        GridViewTextBoxColumn5.HeaderText = "Mantaghe_ID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "Mantaghe_ID"
        GridViewTextBoxColumn5.Width = 44
        GridViewTextBoxColumn6.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn6.HeaderText = "نام منطقه"
        GridViewTextBoxColumn6.Name = "Mantaghe_Title"
        GridViewTextBoxColumn6.Width = 130
        Me.GridViewSherkat_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.GridViewSherkat_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewSherkat_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewSherkat_Tbl.Name = "GridViewSherkat_Tbl"
        Me.GridViewSherkat_Tbl.ReadOnly = True
        Me.GridViewSherkat_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewSherkat_Tbl.ShowGroupPanel = False
        Me.GridViewSherkat_Tbl.Size = New System.Drawing.Size(403, 298)
        Me.GridViewSherkat_Tbl.TabIndex = 70
        Me.GridViewSherkat_Tbl.Text = "RadGridView1"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(298, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "نام منطقه :"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "نام ناحیه :"
        '
        'DrpManategh
        '
        Me.DrpManategh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpManategh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpManategh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpManategh.Location = New System.Drawing.Point(127, 33)
        Me.DrpManategh.Name = "DrpManategh"
        Me.DrpManategh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpManategh.RootElement.StretchVertically = True
        Me.DrpManategh.Size = New System.Drawing.Size(165, 21)
        Me.DrpManategh.TabIndex = 57
        '
        'DrpNavahi
        '
        Me.DrpNavahi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpNavahi.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpNavahi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpNavahi.Location = New System.Drawing.Point(127, 63)
        Me.DrpNavahi.Name = "DrpNavahi"
        Me.DrpNavahi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpNavahi.RootElement.StretchVertically = True
        Me.DrpNavahi.Size = New System.Drawing.Size(165, 21)
        Me.DrpNavahi.TabIndex = 58
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.TxtSherkat_Title)
        Me.RadGroupBox1.Controls.Add(Me.DrpNavahi)
        Me.RadGroupBox1.Controls.Add(Me.DrpManategh)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(10, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 89)
        Me.RadGroupBox1.TabIndex = 74
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(298, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(73, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "نام شرکت :"
        '
        'TxtSherkat_Title
        '
        Me.TxtSherkat_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSherkat_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSherkat_Title.Location = New System.Drawing.Point(129, 6)
        Me.TxtSherkat_Title.Name = "TxtSherkat_Title"
        Me.TxtSherkat_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtSherkat_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtSherkat_Title.TabIndex = 60
        '
        'FrmAdminSherkat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 454)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSherkat_TblInsert)
        Me.Controls.Add(Me.GridViewSherkat_Tbl)
        Me.Name = "FrmAdminSherkat"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف شرکت"
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnSherkat_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSherkat_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSherkat_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.TxtSherkat_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnSherkat_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewSherkat_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DrpManategh As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents DrpNavahi As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSherkat_Title As Telerik.WinControls.UI.RadTextBox
End Class
