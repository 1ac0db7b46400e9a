<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminFlowMeter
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.BtnFlowMeter_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFlowMeter_Web = New Telerik.WinControls.UI.RadTextBox()
        Me.txtFlowMeter_PM = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtFlowMeter_Name = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtFlowMeter_ID = New Telerik.WinControls.UI.RadTextBox()
        Me.GridViewFlowMeter_Tbl = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnFlowMeter_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.txtFlowMeter_Web, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFlowMeter_PM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFlowMeter_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFlowMeter_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFlowMeter_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFlowMeter_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(430, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "کد Flow Meter :"
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(220, 455)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 68
        Me.RadButton2.Text = "جدید"
        '
        'BtnFlowMeter_TblInsert
        '
        Me.BtnFlowMeter_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFlowMeter_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnFlowMeter_TblInsert.Location = New System.Drawing.Point(438, 455)
        Me.BtnFlowMeter_TblInsert.Name = "BtnFlowMeter_TblInsert"
        Me.BtnFlowMeter_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnFlowMeter_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnFlowMeter_TblInsert.TabIndex = 60
        Me.BtnFlowMeter_TblInsert.Text = "ثبت"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(430, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "نام Flow Meter :"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(329, 455)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.Controls.Add(Me.txtFlowMeter_Web)
        Me.RadGroupBox1.Controls.Add(Me.txtFlowMeter_PM)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.TxtFlowMeter_Name)
        Me.RadGroupBox1.Controls.Add(Me.TxtFlowMeter_ID)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(8, 316)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(567, 133)
        Me.RadGroupBox1.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(430, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(119, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "کد PM Flow Meter :"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(430, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(122, 16)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "نمایش Flow Meter :"
        '
        'txtFlowMeter_Web
        '
        Me.txtFlowMeter_Web.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFlowMeter_Web.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlowMeter_Web.Location = New System.Drawing.Point(166, 102)
        Me.txtFlowMeter_Web.Name = "txtFlowMeter_Web"
        Me.txtFlowMeter_Web.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFlowMeter_Web.Size = New System.Drawing.Size(258, 21)
        Me.txtFlowMeter_Web.TabIndex = 59
        '
        'txtFlowMeter_PM
        '
        Me.txtFlowMeter_PM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFlowMeter_PM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlowMeter_PM.Location = New System.Drawing.Point(166, 75)
        Me.txtFlowMeter_PM.Name = "txtFlowMeter_PM"
        Me.txtFlowMeter_PM.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFlowMeter_PM.Size = New System.Drawing.Size(258, 21)
        Me.txtFlowMeter_PM.TabIndex = 58
        '
        'TxtFlowMeter_Name
        '
        Me.TxtFlowMeter_Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFlowMeter_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFlowMeter_Name.Location = New System.Drawing.Point(166, 48)
        Me.TxtFlowMeter_Name.Name = "TxtFlowMeter_Name"
        Me.TxtFlowMeter_Name.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFlowMeter_Name.Size = New System.Drawing.Size(258, 21)
        Me.TxtFlowMeter_Name.TabIndex = 57
        '
        'TxtFlowMeter_ID
        '
        Me.TxtFlowMeter_ID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFlowMeter_ID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFlowMeter_ID.Location = New System.Drawing.Point(166, 21)
        Me.TxtFlowMeter_ID.Name = "TxtFlowMeter_ID"
        Me.TxtFlowMeter_ID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFlowMeter_ID.Size = New System.Drawing.Size(258, 21)
        Me.TxtFlowMeter_ID.TabIndex = 56
        '
        'GridViewFlowMeter_Tbl
        '
        Me.GridViewFlowMeter_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewFlowMeter_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewFlowMeter_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewFlowMeter_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewFlowMeter_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewFlowMeter_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewFlowMeter_Tbl.Location = New System.Drawing.Point(8, 12)
        '
        'GridViewFlowMeter_Tbl
        '
        Me.GridViewFlowMeter_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewFlowMeter_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "FlowMeter_ID"
        GridViewTextBoxColumn1.HeaderText = "FlowMeter_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "FlowMeter_ID"
        GridViewTextBoxColumn1.Width = 156
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "FlowMeter_Name"
		GridViewTextBoxColumn2.HeaderText = "نام Flow Meter"
        GridViewTextBoxColumn2.Name = "FlowMeter_Name"
        GridViewTextBoxColumn2.Width = 180
        GridViewTextBoxColumn3.FieldName = "FlowMeter_PM"
        GridViewTextBoxColumn3.HeaderText = "کد PM Flow Meter"
        GridViewTextBoxColumn3.Name = "FlowMeter_PM"
        GridViewTextBoxColumn3.Width = 165
		GridViewTextBoxColumn4.FieldName = "FlowMeter_Web"
		GridViewTextBoxColumn4.HeaderText = "نمایش Flow Meter"
		GridViewTextBoxColumn4.Name = "FlowMeter_Web"
		GridViewTextBoxColumn4.Width = 223
		Me.GridViewFlowMeter_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
		Me.GridViewFlowMeter_Tbl.MasterTemplate.ShowRowHeaderColumn = False
		Me.GridViewFlowMeter_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
		Me.GridViewFlowMeter_Tbl.Name = "GridViewFlowMeter_Tbl"
		Me.GridViewFlowMeter_Tbl.ReadOnly = True
		Me.GridViewFlowMeter_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.GridViewFlowMeter_Tbl.ShowGroupPanel = False
		Me.GridViewFlowMeter_Tbl.Size = New System.Drawing.Size(567, 298)
		Me.GridViewFlowMeter_Tbl.TabIndex = 65
		Me.GridViewFlowMeter_Tbl.Text = "RadGridView1"
        '
        'FrmAdminFlowMeter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 498)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.BtnFlowMeter_TblInsert)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.GridViewFlowMeter_Tbl)
        Me.Name = "FrmAdminFlowMeter"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف فلومتر"
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnFlowMeter_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.txtFlowMeter_Web, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFlowMeter_PM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFlowMeter_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFlowMeter_ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFlowMeter_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFlowMeter_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnFlowMeter_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TxtFlowMeter_Name As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents TxtFlowMeter_ID As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GridViewFlowMeter_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFlowMeter_Web As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtFlowMeter_PM As Telerik.WinControls.UI.RadTextBox
End Class
