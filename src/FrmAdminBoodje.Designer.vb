<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminBoodje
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TxtTarikhS = New Telerik.WinControls.UI.RadTextBox()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.BtnBoodje_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DrpNavahi = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DrpManategh = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTedad = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTarikhE = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridViewBoodje_Tbl = New Telerik.WinControls.UI.RadGridView()
        CType(Me.TxtTarikhS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnBoodje_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTedad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarikhE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewBoodje_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewBoodje_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtTarikhS
        '
        Me.TxtTarikhS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTarikhS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTarikhS.Location = New System.Drawing.Point(204, 91)
        Me.TxtTarikhS.Name = "TxtTarikhS"
        Me.TxtTarikhS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtTarikhS.Size = New System.Drawing.Size(165, 21)
        Me.TxtTarikhS.TabIndex = 58
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Location = New System.Drawing.Point(128, 438)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(103, 31)
        Me.RadButton2.TabIndex = 68
        Me.RadButton2.Text = "جدید"
        '
        'BtnBoodje_TblInsert
        '
        Me.BtnBoodje_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBoodje_TblInsert.Image = Global.MiveRa.My.Resources.Resources.accept
        Me.BtnBoodje_TblInsert.Location = New System.Drawing.Point(346, 438)
        Me.BtnBoodje_TblInsert.Name = "BtnBoodje_TblInsert"
        Me.BtnBoodje_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnBoodje_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnBoodje_TblInsert.TabIndex = 66
        Me.BtnBoodje_TblInsert.Text = "ثبت"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = Global.MiveRa.My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(237, 438)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(103, 31)
        Me.BtnDelete.TabIndex = 67
        Me.BtnDelete.Text = "حذف"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.DrpNavahi)
        Me.RadGroupBox1.Controls.Add(Me.Label5)
        Me.RadGroupBox1.Controls.Add(Me.DrpManategh)
        Me.RadGroupBox1.Controls.Add(Me.Label6)
        Me.RadGroupBox1.Controls.Add(Me.DrpFaaliyat)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.txtTedad)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.Controls.Add(Me.txtTarikhE)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.TxtTarikhS)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(8, 259)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(477, 173)
        Me.RadGroupBox1.TabIndex = 69
        '
        'DrpNavahi
        '
        Me.DrpNavahi.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DrpNavahi.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpNavahi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpNavahi.Location = New System.Drawing.Point(204, 63)
        Me.DrpNavahi.Name = "DrpNavahi"
        Me.DrpNavahi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpNavahi.Size = New System.Drawing.Size(165, 21)
        Me.DrpNavahi.TabIndex = 68
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(375, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "ناحیه :"
        '
        'DrpManategh
        '
        Me.DrpManategh.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DrpManategh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpManategh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpManategh.Location = New System.Drawing.Point(204, 36)
        Me.DrpManategh.Name = "DrpManategh"
        Me.DrpManategh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpManategh.Size = New System.Drawing.Size(165, 21)
        Me.DrpManategh.TabIndex = 66
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(373, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "منطقه :"
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpFaaliyat.Location = New System.Drawing.Point(204, 9)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(165, 21)
        Me.DrpFaaliyat.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(373, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "عنوان فعالیت :"
        '
        'txtTedad
        '
        Me.txtTedad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTedad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTedad.Location = New System.Drawing.Point(204, 145)
        Me.txtTedad.Name = "txtTedad"
        Me.txtTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTedad.Size = New System.Drawing.Size(165, 21)
        Me.txtTedad.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(373, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(79, 16)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "تعداد کارکرد :"
        '
        'txtTarikhE
        '
        Me.txtTarikhE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTarikhE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarikhE.Location = New System.Drawing.Point(204, 118)
        Me.txtTarikhE.Name = "txtTarikhE"
        Me.txtTarikhE.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTarikhE.Size = New System.Drawing.Size(165, 21)
        Me.txtTarikhE.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(373, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "تا تاریخ :"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(373, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "از تاریخ :"
        '
        'GridViewBoodje_Tbl
        '
        Me.GridViewBoodje_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewBoodje_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewBoodje_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewBoodje_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewBoodje_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewBoodje_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewBoodje_Tbl.Location = New System.Drawing.Point(8, 12)
        '
        '
        '
        Me.GridViewBoodje_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewBoodje_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn1.HeaderText = "عنوان فعالیت"
        GridViewTextBoxColumn1.Name = "Faaliyate_Title"
        GridViewTextBoxColumn1.Width = 94
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "TarikhS"
        GridViewTextBoxColumn2.HeaderText = "تاریخ ابتدا"
        GridViewTextBoxColumn2.Name = "TarikhS"
        GridViewTextBoxColumn2.Width = 93
        GridViewTextBoxColumn3.FieldName = "TarikhE"
        GridViewTextBoxColumn3.HeaderText = "تاریخ انتها"
        GridViewTextBoxColumn3.Name = "TarikhE"
        GridViewTextBoxColumn3.Width = 94
        GridViewTextBoxColumn4.FieldName = "Tedad"
        GridViewTextBoxColumn4.HeaderText = "تعداد"
        GridViewTextBoxColumn4.Name = "Tedad"
        GridViewTextBoxColumn4.Width = 101
        GridViewTextBoxColumn5.FieldName = "Faaliyat_ID"
        GridViewTextBoxColumn5.HeaderText = "Faaliyat_ID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "Faaliyat_ID"
        GridViewTextBoxColumn5.Width = 46
        GridViewTextBoxColumn6.FieldName = "Boodje_ID"
        GridViewTextBoxColumn6.HeaderText = "Boodje_ID"
        GridViewTextBoxColumn6.IsVisible = False
        GridViewTextBoxColumn6.Name = "Boodje_ID"
        GridViewTextBoxColumn6.Width = 45
        GridViewTextBoxColumn7.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn7.HeaderText = "منطقه"
        GridViewTextBoxColumn7.Name = "Mantaghe_Title"
        GridViewTextBoxColumn7.Width = 47
        GridViewTextBoxColumn8.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn8.HeaderText = "ناحیه"
        GridViewTextBoxColumn8.Name = "Nahiye_Title"
        GridViewTextBoxColumn8.Width = 52
        Me.GridViewBoodje_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8})
        Me.GridViewBoodje_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewBoodje_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewBoodje_Tbl.Name = "GridViewBoodje_Tbl"
        Me.GridViewBoodje_Tbl.ReadOnly = True
        Me.GridViewBoodje_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewBoodje_Tbl.ShowGroupPanel = False
        Me.GridViewBoodje_Tbl.Size = New System.Drawing.Size(477, 241)
        Me.GridViewBoodje_Tbl.TabIndex = 70
        Me.GridViewBoodje_Tbl.Text = "RadGridView1"
        '
        'FrmAdminBoodje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 481)
        Me.Controls.Add(Me.GridViewBoodje_Tbl)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.BtnBoodje_TblInsert)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Name = "FrmAdminBoodje"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعریف تعهد بودجه ای"
        CType(Me.TxtTarikhS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnBoodje_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTedad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarikhE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewBoodje_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewBoodje_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtTarikhS As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnBoodje_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTedad As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTarikhE As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GridViewBoodje_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents DrpNavahi As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DrpManategh As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
