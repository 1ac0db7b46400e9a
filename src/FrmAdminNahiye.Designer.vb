<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminNahiye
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
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DrpManategh = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNahiye_Title = New Telerik.WinControls.UI.RadTextBox()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnNahiye_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.GridViewNahiye_Tbl = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNahiye_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnNahiye_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewNahiye_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewNahiye_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(60, 387)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 68
        Me.RadButton2.Text = "جدید"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.DrpManategh)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.TxtNahiye_Title)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(10, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 62)
        Me.RadGroupBox1.TabIndex = 69
        '
        'DrpManategh
        '
        Me.DrpManategh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpManategh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpManategh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpManategh.Location = New System.Drawing.Point(129, 33)
        Me.DrpManategh.Name = "DrpManategh"
        Me.DrpManategh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpManategh.Size = New System.Drawing.Size(165, 21)
        Me.DrpManategh.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "نام ناحیه :"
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
        'TxtNahiye_Title
        '
        Me.TxtNahiye_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNahiye_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNahiye_Title.Location = New System.Drawing.Point(129, 9)
        Me.TxtNahiye_Title.Name = "TxtNahiye_Title"
        Me.TxtNahiye_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtNahiye_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtNahiye_Title.TabIndex = 56
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = Global.MiveRa.My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(169, 387)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'BtnNahiye_TblInsert
        '
        Me.BtnNahiye_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNahiye_TblInsert.Image = Global.MiveRa.My.Resources.Resources.accept
        Me.BtnNahiye_TblInsert.Location = New System.Drawing.Point(278, 387)
        Me.BtnNahiye_TblInsert.Name = "BtnNahiye_TblInsert"
        Me.BtnNahiye_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnNahiye_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnNahiye_TblInsert.TabIndex = 66
        Me.BtnNahiye_TblInsert.Text = "ثبت ناحیه"
        '
        'GridViewNahiye_Tbl
        '
        Me.GridViewNahiye_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewNahiye_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewNahiye_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewNahiye_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewNahiye_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewNahiye_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewNahiye_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        '
        '
        Me.GridViewNahiye_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewNahiye_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Nahiye_ID"
        GridViewTextBoxColumn1.HeaderText = "Nahiye_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Nahiye_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn2.HeaderText = "نام ناحیه"
        GridViewTextBoxColumn2.Name = "Nahiye_Title"
        GridViewTextBoxColumn2.Width = 177
        GridViewTextBoxColumn3.FieldName = "Mantaghe_ID"
        GridViewTextBoxColumn3.HeaderText = "Mantaghe_ID"
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.Name = "Mantaghe_ID"
        GridViewTextBoxColumn3.Width = 44
        GridViewTextBoxColumn4.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn4.HeaderText = "نام منطقه"
        GridViewTextBoxColumn4.Name = "Mantaghe_Title"
        GridViewTextBoxColumn4.Width = 226
        Me.GridViewNahiye_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
        Me.GridViewNahiye_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewNahiye_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewNahiye_Tbl.Name = "GridViewNahiye_Tbl"
        Me.GridViewNahiye_Tbl.ReadOnly = True
        Me.GridViewNahiye_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewNahiye_Tbl.ShowGroupPanel = False
        Me.GridViewNahiye_Tbl.Size = New System.Drawing.Size(403, 298)
        Me.GridViewNahiye_Tbl.TabIndex = 65
        Me.GridViewNahiye_Tbl.Text = "RadGridView1"
        '
        'FrmAdminNahiye
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 430)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNahiye_TblInsert)
        Me.Controls.Add(Me.GridViewNahiye_Tbl)
        Me.Name = "FrmAdminNahiye"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف نواحی"
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNahiye_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnNahiye_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewNahiye_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewNahiye_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNahiye_Title As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnNahiye_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewNahiye_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents DrpManategh As Telerik.WinControls.UI.RadDropDownList
End Class
