<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGozareshLoole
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
        Dim ListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim GridViewTextBoxColumn42 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn43 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn44 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn45 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn46 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn47 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn48 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn49 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn50 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn51 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn52 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn53 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn54 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition4 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TxtPMCodeEnteha = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.TxtPMCodeEbteda = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadDropDownList1 = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.GridViewGozareshAmaliyateLoole_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewAmaliyateLoole_Mostanadat = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.TxtPMCodeEnteha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPMCodeEbteda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewGozareshAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.TxtPMCodeEnteha)
        Me.RadGroupBox1.Controls.Add(Me.TxtPMCodeEbteda)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.RadDropDownList1)
        Me.RadGroupBox1.Controls.Add(Me.RadButton1)
        Me.RadGroupBox1.GroupBoxStyle = Telerik.WinControls.UI.RadGroupBoxStyle.Office
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(622, 107)
        Me.RadGroupBox1.TabIndex = 4
        '
        'TxtPMCodeEnteha
        '
        Me.TxtPMCodeEnteha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMCodeEnteha.Enabled = False
        Me.TxtPMCodeEnteha.Location = New System.Drawing.Point(280, 73)
        Me.TxtPMCodeEnteha.Name = "TxtPMCodeEnteha"
        Me.TxtPMCodeEnteha.Size = New System.Drawing.Size(264, 20)
        Me.TxtPMCodeEnteha.TabIndex = 83
        '
        'TxtPMCodeEbteda
        '
        Me.TxtPMCodeEbteda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMCodeEbteda.Enabled = False
        Me.TxtPMCodeEbteda.Location = New System.Drawing.Point(280, 47)
        Me.TxtPMCodeEbteda.Name = "TxtPMCodeEbteda"
        Me.TxtPMCodeEbteda.Size = New System.Drawing.Size(264, 20)
        Me.TxtPMCodeEbteda.TabIndex = 82
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(549, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "PMانتها:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(550, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "PMابتدا:"
        '
        'RadDropDownList1
        '
        Me.RadDropDownList1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadDropDownList1.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownList1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        ListDataItem3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        ListDataItem3.Text = "کد PM را به صورت دستی وارد می نمایم"
        RadListDataItem3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        RadListDataItem3.Text = "کد PM را از روی نقشه وارد می کنم"
        Me.RadDropDownList1.Items.Add(ListDataItem3)
        Me.RadDropDownList1.Items.Add(RadListDataItem3)
        Me.RadDropDownList1.Location = New System.Drawing.Point(280, 19)
        Me.RadDropDownList1.Name = "RadDropDownList1"
        Me.RadDropDownList1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadDropDownList1.Size = New System.Drawing.Size(264, 22)
        Me.RadDropDownList1.TabIndex = 26
        '
        'RadButton1
        '
        Me.RadButton1.Image = My.Resources.Resources.accept
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadButton1.Location = New System.Drawing.Point(5, 51)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(127, 42)
        Me.RadButton1.TabIndex = 0
        Me.RadButton1.Text = "جستجو / نمایش"
        '
        'GridViewGozareshAmaliyateLoole_Tbl
        '
        Me.GridViewGozareshAmaliyateLoole_Tbl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewGozareshAmaliyateLoole_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewGozareshAmaliyateLoole_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewGozareshAmaliyateLoole_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewGozareshAmaliyateLoole_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewGozareshAmaliyateLoole_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewGozareshAmaliyateLoole_Tbl.Location = New System.Drawing.Point(12, 116)
        '
        'GridViewGozareshAmaliyateLoole_Tbl
        '
        Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn42.EnableExpressionEditor = False
        GridViewTextBoxColumn42.FieldName = "SAbtLoole_ID"
        GridViewTextBoxColumn42.HeaderText = "SAbtLoole_ID"
        GridViewTextBoxColumn42.IsVisible = False
        GridViewTextBoxColumn42.Name = "SAbtLoole_ID"
        GridViewTextBoxColumn42.Width = 156
        GridViewTextBoxColumn43.EnableExpressionEditor = False
        GridViewTextBoxColumn43.FieldName = "Loole_ID"
        GridViewTextBoxColumn43.HeaderText = "Loole_ID"
        GridViewTextBoxColumn43.IsVisible = False
        GridViewTextBoxColumn43.Name = "Loole_ID"
        GridViewTextBoxColumn43.Width = 310
        GridViewTextBoxColumn44.EnableExpressionEditor = False
        GridViewTextBoxColumn44.FieldName = "PM_Ebteda"
        GridViewTextBoxColumn44.HeaderText = "کد PM ابتدا"
        GridViewTextBoxColumn44.Name = "PM_Ebteda"
        GridViewTextBoxColumn44.Width = 104
        GridViewTextBoxColumn45.FieldName = "PM_Enteha"
        GridViewTextBoxColumn45.HeaderText = "کد PM انتها"
        GridViewTextBoxColumn45.Name = "PM_Enteha"
        GridViewTextBoxColumn45.Width = 104
        GridViewTextBoxColumn46.FieldName = "Tarikh"
        GridViewTextBoxColumn46.HeaderText = "تاریخ"
        GridViewTextBoxColumn46.Name = "Tarikh"
        GridViewTextBoxColumn46.Width = 104
        GridViewTextBoxColumn47.FieldName = "AmaliyatLoole"
        GridViewTextBoxColumn47.HeaderText = "عملیات روی لوله"
        GridViewTextBoxColumn47.Name = "AmaliyatLoole"
        GridViewTextBoxColumn47.Width = 104
        GridViewTextBoxColumn48.FieldName = "Tozihat"
        GridViewTextBoxColumn48.HeaderText = "توضیحات"
        GridViewTextBoxColumn48.Name = "Tozihat"
        GridViewTextBoxColumn48.Width = 104
        GridViewTextBoxColumn49.FieldName = "Sader_Konande_Personal"
        GridViewTextBoxColumn49.HeaderText = "مجری"
        GridViewTextBoxColumn49.Name = "Sader_Konande_Personal"
        GridViewTextBoxColumn49.Width = 106
        Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn42, GridViewTextBoxColumn43, GridViewTextBoxColumn44, GridViewTextBoxColumn45, GridViewTextBoxColumn46, GridViewTextBoxColumn47, GridViewTextBoxColumn48, GridViewTextBoxColumn49})
        Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.GridViewGozareshAmaliyateLoole_Tbl.Name = "GridViewGozareshAmaliyateLoole_Tbl"
        Me.GridViewGozareshAmaliyateLoole_Tbl.ReadOnly = True
        Me.GridViewGozareshAmaliyateLoole_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewGozareshAmaliyateLoole_Tbl.ShowGroupPanel = False
        Me.GridViewGozareshAmaliyateLoole_Tbl.Size = New System.Drawing.Size(622, 165)
        Me.GridViewGozareshAmaliyateLoole_Tbl.TabIndex = 69
        Me.GridViewGozareshAmaliyateLoole_Tbl.Text = "RadGridView1"
        '
        'GridViewAmaliyateLoole_Mostanadat
        '
        Me.GridViewAmaliyateLoole_Mostanadat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridViewAmaliyateLoole_Mostanadat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAmaliyateLoole_Mostanadat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewAmaliyateLoole_Mostanadat.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewAmaliyateLoole_Mostanadat.ForeColor = System.Drawing.Color.Black
        Me.GridViewAmaliyateLoole_Mostanadat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewAmaliyateLoole_Mostanadat.Location = New System.Drawing.Point(12, 287)
        '
        'GridViewAmaliyateLoole_Mostanadat
        '
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.AllowAddNewRow = False
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn50.EnableExpressionEditor = False
        GridViewTextBoxColumn50.FieldName = "Mostanadat"
        GridViewTextBoxColumn50.HeaderText = "Mostanadat"
        GridViewTextBoxColumn50.IsVisible = False
        GridViewTextBoxColumn50.Name = "Mostanadat"
        GridViewTextBoxColumn50.Width = 156
        GridViewTextBoxColumn51.FieldName = "SAbtLoole_ID"
        GridViewTextBoxColumn51.HeaderText = "SAbtLoole_ID"
        GridViewTextBoxColumn51.IsVisible = False
        GridViewTextBoxColumn51.Name = "SAbtLoole_ID"
        GridViewTextBoxColumn51.Width = 46
        GridViewTextBoxColumn52.EnableExpressionEditor = False
        GridViewTextBoxColumn52.FieldName = "Namefile"
        GridViewTextBoxColumn52.HeaderText = "نام فایل "
        GridViewTextBoxColumn52.Name = "Namefile"
        GridViewTextBoxColumn52.Width = 506
        GridViewTextBoxColumn53.FieldName = "Tarikh"
        GridViewTextBoxColumn53.HeaderText = "تاریخ"
        GridViewTextBoxColumn53.Name = "Tarikh"
        GridViewTextBoxColumn53.Width = 116
        GridViewTextBoxColumn54.FieldName = "Extention"
        GridViewTextBoxColumn54.HeaderText = "Extention"
        GridViewTextBoxColumn54.IsVisible = False
        GridViewTextBoxColumn54.Name = "Extention"
        GridViewTextBoxColumn54.Width = 46
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn50, GridViewTextBoxColumn51, GridViewTextBoxColumn52, GridViewTextBoxColumn53, GridViewTextBoxColumn54})
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate.ViewDefinition = TableViewDefinition4
        Me.GridViewAmaliyateLoole_Mostanadat.Name = "GridViewAmaliyateLoole_Mostanadat"
        Me.GridViewAmaliyateLoole_Mostanadat.ReadOnly = True
        Me.GridViewAmaliyateLoole_Mostanadat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewAmaliyateLoole_Mostanadat.ShowGroupPanel = False
        Me.GridViewAmaliyateLoole_Mostanadat.Size = New System.Drawing.Size(622, 159)
        Me.GridViewAmaliyateLoole_Mostanadat.TabIndex = 70
        Me.GridViewAmaliyateLoole_Mostanadat.Text = "RadGridView1"
        '
        'FrmGozareshLoole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 458)
        Me.Controls.Add(Me.GridViewAmaliyateLoole_Mostanadat)
        Me.Controls.Add(Me.GridViewGozareshAmaliyateLoole_Tbl)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Name = "FrmGozareshLoole"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "شناسنامه لوله"
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.TxtPMCodeEnteha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPMCodeEbteda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewGozareshAmaliyateLoole_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewGozareshAmaliyateLoole_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAmaliyateLoole_Mostanadat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadDropDownList1 As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtPMCodeEnteha As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents TxtPMCodeEbteda As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GridViewGozareshAmaliyateLoole_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewAmaliyateLoole_Mostanadat As Telerik.WinControls.UI.RadGridView
End Class
