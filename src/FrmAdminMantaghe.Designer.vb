<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminMantaghe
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMantaghe_Title = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtMantaghe_ID = New Telerik.WinControls.UI.RadTextBox()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnMantaghe_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.GridViewMantaghe_Tbl = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.TxtMantaghe_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMantaghe_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnMantaghe_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMantaghe_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMantaghe_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(63, 392)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 63
        Me.RadButton2.Text = "جدید"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.TxtMantaghe_Title)
        Me.RadGroupBox1.Controls.Add(Me.TxtMantaghe_ID)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(406, 70)
        Me.RadGroupBox1.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "کد منطقه :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(298, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "نام منطقه :"
        '
        'TxtMantaghe_Title
        '
        Me.TxtMantaghe_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMantaghe_Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMantaghe_Title.Location = New System.Drawing.Point(129, 44)
        Me.TxtMantaghe_Title.Name = "TxtMantaghe_Title"
        Me.TxtMantaghe_Title.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtMantaghe_Title.Size = New System.Drawing.Size(165, 21)
        Me.TxtMantaghe_Title.TabIndex = 54
        '
        'TxtMantaghe_ID
        '
        Me.TxtMantaghe_ID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMantaghe_ID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMantaghe_ID.Location = New System.Drawing.Point(129, 17)
        Me.TxtMantaghe_ID.Name = "TxtMantaghe_ID"
        Me.TxtMantaghe_ID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtMantaghe_ID.Size = New System.Drawing.Size(165, 21)
        Me.TxtMantaghe_ID.TabIndex = 56
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(172, 392)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 62
        Me.BtnDelete.Text = "حذف"
        '
        'BtnMantaghe_TblInsert
        '
        Me.BtnMantaghe_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMantaghe_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnMantaghe_TblInsert.Location = New System.Drawing.Point(281, 392)
        Me.BtnMantaghe_TblInsert.Name = "BtnMantaghe_TblInsert"
        Me.BtnMantaghe_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnMantaghe_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnMantaghe_TblInsert.TabIndex = 61
        Me.BtnMantaghe_TblInsert.Text = "ثبت منطقه"
        '
        'GridViewMantaghe_Tbl
        '
        Me.GridViewMantaghe_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewMantaghe_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewMantaghe_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewMantaghe_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewMantaghe_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewMantaghe_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewMantaghe_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        '
        '
        Me.GridViewMantaghe_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewMantaghe_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Mantaghe_ID"
        GridViewTextBoxColumn1.HeaderText = "Mantaghe_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Mantaghe_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn2.HeaderText = "نام منطقه"
        GridViewTextBoxColumn2.Name = "Mantaghe_Title"
        GridViewTextBoxColumn2.Width = 405
        Me.GridViewMantaghe_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2})
        Me.GridViewMantaghe_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewMantaghe_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewMantaghe_Tbl.Name = "GridViewMantaghe_Tbl"
        Me.GridViewMantaghe_Tbl.ReadOnly = True
        Me.GridViewMantaghe_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewMantaghe_Tbl.ShowGroupPanel = False
        Me.GridViewMantaghe_Tbl.Size = New System.Drawing.Size(406, 298)
        Me.GridViewMantaghe_Tbl.TabIndex = 60
        Me.GridViewMantaghe_Tbl.Text = "RadGridView1"
        '
        'FrmAdminMantaghe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 435)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnMantaghe_TblInsert)
        Me.Controls.Add(Me.GridViewMantaghe_Tbl)
        Me.Name = "FrmAdminMantaghe"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف مناطق"
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.TxtMantaghe_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMantaghe_ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnMantaghe_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMantaghe_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMantaghe_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMantaghe_Title As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnMantaghe_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridViewMantaghe_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMantaghe_ID As Telerik.WinControls.UI.RadTextBox
End Class
