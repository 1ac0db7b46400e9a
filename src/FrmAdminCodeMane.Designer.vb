<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminCodeMane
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
        Dim DropDownListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim DropDownListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DropDownListBazdar = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCode_Hamahangsazi = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCode_Mane_Title = New Telerik.WinControls.UI.RadTextBox()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnCode_Mane_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.GridViewCode_Mane_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtVazn = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNomre = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.DropDownListBazdar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCode_Mane_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnCode_Mane_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCode_Mane_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCode_Mane_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtVazn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNomre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(68, 490)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 63
        Me.RadButton2.Text = "جدید"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.Label5)
        Me.RadGroupBox1.Controls.Add(Me.TxtNomre)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.Controls.Add(Me.TxtVazn)
        Me.RadGroupBox1.Controls.Add(Me.DropDownListBazdar)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.TxtCode_Hamahangsazi)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.TxtCode_Mane_Title)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(10, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 168)
        Me.RadGroupBox1.TabIndex = 64
        '
        'DropDownListBazdar
        '
        Me.DropDownListBazdar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DropDownListDataItem1.Text = "غیر بازدارنده"
        DropDownListDataItem2.Text = "بازدارنده"
        Me.DropDownListBazdar.Items.Add(DropDownListDataItem1)
        Me.DropDownListBazdar.Items.Add(DropDownListDataItem2)
        Me.DropDownListBazdar.Location = New System.Drawing.Point(132, 75)
        Me.DropDownListBazdar.Name = "DropDownListBazdar"
        Me.DropDownListBazdar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DropDownListBazdar.Size = New System.Drawing.Size(165, 20)
        Me.DropDownListBazdar.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(302, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "مانع بازدارنده :"
        '
        'TxtCode_Hamahangsazi
        '
        Me.TxtCode_Hamahangsazi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCode_Hamahangsazi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCode_Hamahangsazi.Location = New System.Drawing.Point(132, 48)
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
        Me.Label2.Location = New System.Drawing.Point(301, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "عنوان مانع :"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(301, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "کد هماهنگی :"
        '
        'TxtCode_Mane_Title
        '
        Me.TxtCode_Mane_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCode_Mane_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCode_Mane_Title.Location = New System.Drawing.Point(132, 21)
        Me.TxtCode_Mane_Title.Name = "TxtCode_Mane_Title"
        Me.TxtCode_Mane_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCode_Mane_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtCode_Mane_Title.TabIndex = 54
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(177, 490)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 62
        Me.BtnDelete.Text = "حذف"
        '
        'BtnCode_Mane_TblInsert
        '
        Me.BtnCode_Mane_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCode_Mane_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnCode_Mane_TblInsert.Location = New System.Drawing.Point(286, 490)
        Me.BtnCode_Mane_TblInsert.Name = "BtnCode_Mane_TblInsert"
        Me.BtnCode_Mane_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnCode_Mane_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnCode_Mane_TblInsert.TabIndex = 61
        Me.BtnCode_Mane_TblInsert.Text = "ثبت"
        '
        'GridViewCode_Mane_Tbl
        '
        Me.GridViewCode_Mane_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCode_Mane_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewCode_Mane_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewCode_Mane_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewCode_Mane_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewCode_Mane_Tbl.Location = New System.Drawing.Point(10, 12)
        '
        '
        '
        Me.GridViewCode_Mane_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewCode_Mane_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Code_Mane_ID"
        GridViewTextBoxColumn1.HeaderText = "Code_Mane_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Code_Mane_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Mane_Title"
        GridViewTextBoxColumn2.HeaderText = "عنوان مانع"
        GridViewTextBoxColumn2.Name = "Mane_Title"
        GridViewTextBoxColumn2.Width = 145
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.HeaderText = "کد هماهنگ سازی"
        GridViewTextBoxColumn3.Name = "Code_Hamahangsazi"
        GridViewTextBoxColumn3.Width = 145
        GridViewTextBoxColumn4.FieldName = "Bazdar"
        GridViewTextBoxColumn4.HeaderText = "بازدارنده"
        GridViewTextBoxColumn4.Name = "Bazdar"
        GridViewTextBoxColumn4.Width = 36
        GridViewTextBoxColumn5.FieldName = "Vazn"
        GridViewTextBoxColumn5.HeaderText = "وزن"
        GridViewTextBoxColumn5.Name = "Vazn"
        GridViewTextBoxColumn5.Width = 39
        GridViewTextBoxColumn6.FieldName = "Nomre"
        GridViewTextBoxColumn6.HeaderText = "نمره"
        GridViewTextBoxColumn6.Name = "Nomre"
        GridViewTextBoxColumn6.Width = 44
        Me.GridViewCode_Mane_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.GridViewCode_Mane_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewCode_Mane_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewCode_Mane_Tbl.Name = "GridViewCode_Mane_Tbl"
        Me.GridViewCode_Mane_Tbl.ReadOnly = True
        Me.GridViewCode_Mane_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewCode_Mane_Tbl.ShowGroupPanel = False
        Me.GridViewCode_Mane_Tbl.Size = New System.Drawing.Size(406, 298)
        Me.GridViewCode_Mane_Tbl.TabIndex = 60
        Me.GridViewCode_Mane_Tbl.Text = "RadGridView1"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(301, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "وزن :"
        '
        'TxtVazn
        '
        Me.TxtVazn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtVazn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVazn.Location = New System.Drawing.Point(132, 101)
        Me.TxtVazn.Name = "TxtVazn"
        Me.TxtVazn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtVazn.Size = New System.Drawing.Size(165, 21)
        Me.TxtVazn.TabIndex = 62
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(301, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "نمره :"
        '
        'TxtNomre
        '
        Me.TxtNomre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNomre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNomre.Location = New System.Drawing.Point(132, 128)
        Me.TxtNomre.Name = "TxtNomre"
        Me.TxtNomre.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtNomre.Size = New System.Drawing.Size(165, 21)
        Me.TxtNomre.TabIndex = 64
        '
        'FrmAdminCodeMane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 533)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnCode_Mane_TblInsert)
        Me.Controls.Add(Me.GridViewCode_Mane_Tbl)
        Me.Name = "FrmAdminCodeMane"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف کد مانع"
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.DropDownListBazdar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCode_Hamahangsazi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCode_Mane_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnCode_Mane_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCode_Mane_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCode_Mane_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtVazn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNomre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TxtCode_Hamahangsazi As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCode_Mane_Title As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnCode_Mane_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewCode_Mane_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents DropDownListBazdar As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtNomre As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtVazn As Telerik.WinControls.UI.RadTextBox
End Class
