<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminAmaliyateLoole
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.GridViewAmaliyateLoole_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TxtCode_Hamahangsazi = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtAmaliyateLoole_Title = New Telerik.WinControls.UI.RadTextBox()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnAmaliyateLoole_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        CType(Me.GridViewAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmaliyateLoole_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAmaliyateLoole_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewAmaliyateLoole_Tbl
        '
        Me.GridViewAmaliyateLoole_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAmaliyateLoole_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewAmaliyateLoole_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewAmaliyateLoole_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewAmaliyateLoole_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewAmaliyateLoole_Tbl.Location = New System.Drawing.Point(10, 12)
        '
        '
        '
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "AmaliyatLoole_ID"
        GridViewTextBoxColumn1.HeaderText = "AmaliyatLoole_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "AmaliyatLoole_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "AmaliyatLoole_Title"
        GridViewTextBoxColumn2.HeaderText = "عنوان"
        GridViewTextBoxColumn2.Name = "AmaliyatLoole_Title"
        GridViewTextBoxColumn2.Width = 203
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.HeaderText = "کد هماهنگ سازی"
        GridViewTextBoxColumn3.Name = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.Width = 203
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3})
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewAmaliyateLoole_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewAmaliyateLoole_Tbl.Name = "GridViewAmaliyateLoole_Tbl"
        Me.GridViewAmaliyateLoole_Tbl.ReadOnly = True
        Me.GridViewAmaliyateLoole_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewAmaliyateLoole_Tbl.ShowGroupPanel = False
        Me.GridViewAmaliyateLoole_Tbl.Size = New System.Drawing.Size(406, 298)
        Me.GridViewAmaliyateLoole_Tbl.TabIndex = 60
        Me.GridViewAmaliyateLoole_Tbl.Text = "RadGridView1"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.TxtCode_Hamahangsazi)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.TxtAmaliyateLoole_Title)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(10, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 64)
        Me.RadGroupBox1.TabIndex = 64
        '
        'TxtCode_Hamahangsazi
        '
        Me.TxtCode_Hamahangsazi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCode_Hamahangsazi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCode_Hamahangsazi.Location = New System.Drawing.Point(133, 38)
        Me.TxtCode_Hamahangsazi.Name = "TxtCode_Hamahangsazi"
        Me.TxtCode_Hamahangsazi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCode_Hamahangsazi.Size = New System.Drawing.Size(165, 21)
        Me.TxtCode_Hamahangsazi.TabIndex = 58
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(302, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = " عنوان :"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(302, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "کد هماهنگی :"
        '
        'TxtAmaliyateLoole_Title
        '
        Me.TxtAmaliyateLoole_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAmaliyateLoole_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAmaliyateLoole_Title.Location = New System.Drawing.Point(133, 11)
        Me.TxtAmaliyateLoole_Title.Name = "TxtAmaliyateLoole_Title"
        Me.TxtAmaliyateLoole_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtAmaliyateLoole_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtAmaliyateLoole_Title.TabIndex = 54
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(121, 392)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 62
        Me.BtnDelete.Text = "حذف"
        '
        'BtnAmaliyateLoole_TblInsert
        '
        Me.BtnAmaliyateLoole_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmaliyateLoole_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnAmaliyateLoole_TblInsert.Location = New System.Drawing.Point(230, 392)
        Me.BtnAmaliyateLoole_TblInsert.Name = "BtnAmaliyateLoole_TblInsert"
        Me.BtnAmaliyateLoole_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnAmaliyateLoole_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnAmaliyateLoole_TblInsert.TabIndex = 61
        Me.BtnAmaliyateLoole_TblInsert.Text = "ثبت فعالیت"
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(12, 392)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 63
        Me.RadButton2.Text = "جدید"
        '
        'FrmAdminAmaliyateLoole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 435)
        Me.Controls.Add(Me.GridViewAmaliyateLoole_Tbl)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnAmaliyateLoole_TblInsert)
        Me.Controls.Add(Me.RadButton2)
        Me.Name = "FrmAdminAmaliyateLoole"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "فعاالیت روی لوله"
        CType(Me.GridViewAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmaliyateLoole_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAmaliyateLoole_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridViewAmaliyateLoole_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TxtCode_Hamahangsazi As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtAmaliyateLoole_Title As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnAmaliyateLoole_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
End Class
