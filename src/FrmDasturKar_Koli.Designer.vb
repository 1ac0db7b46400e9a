<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDasturKar_Koli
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
        Me.components = New System.ComponentModel.Container()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewImageColumn2 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDasturKar_Koli))
        Me.BtnImport = New Telerik.WinControls.UI.RadButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.BtnShow = New Telerik.WinControls.UI.RadButton()
        Me.GridDasturat = New Telerik.WinControls.UI.RadGridView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnShowAllPoint = New Telerik.WinControls.UI.RadButton()
        Me.axToolbarControl1 = New ESRI.ArcGIS.Controls.AxToolbarControl()
        Me.axMapControl1 = New ESRI.ArcGIS.Controls.AxMapControl()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExcelExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPdfExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCSVExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHTMLExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteDastourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnImport
        '
        Me.BtnImport.Location = New System.Drawing.Point(12, 12)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(130, 39)
        Me.BtnImport.TabIndex = 9
        Me.BtnImport.Text = "فایل اکسل"
        Me.BtnImport.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.BackColor = System.Drawing.Color.PaleGreen
        Me.Button1.Location = New System.Drawing.Point(762, 197)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Button2.Location = New System.Drawing.Point(843, 197)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button3.BackColor = System.Drawing.Color.LightCyan
        Me.Button3.Location = New System.Drawing.Point(762, 226)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button4.BackColor = System.Drawing.Color.PowderBlue
        Me.Button4.Location = New System.Drawing.Point(843, 226)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 13
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button5.BackColor = System.Drawing.Color.SkyBlue
        Me.Button5.Location = New System.Drawing.Point(924, 226)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 14
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Button6.Location = New System.Drawing.Point(924, 197)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 15
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(727, 556)
        Me.RadSplitContainer1.TabIndex = 53
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.Label3)
        Me.SplitPanel1.Controls.Add(Me.MaskedTextBox2)
        Me.SplitPanel1.Controls.Add(Me.Label2)
        Me.SplitPanel1.Controls.Add(Me.MaskedTextBox1)
        Me.SplitPanel1.Controls.Add(Me.BtnShow)
        Me.SplitPanel1.Controls.Add(Me.GridDasturat)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(727, 276)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(494, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "تا تاریخ :"
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox2.Location = New System.Drawing.Point(388, 12)
        Me.MaskedTextBox2.Mask = "####/##/##"
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox2.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(661, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "از تاریخ :"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(555, 12)
        Me.MaskedTextBox1.Mask = "####/##/##"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox1.TabIndex = 62
        '
        'BtnShow
        '
        Me.BtnShow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShow.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnShow.Location = New System.Drawing.Point(267, 4)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(89, 28)
        Me.BtnShow.TabIndex = 59
        Me.BtnShow.Text = "نمایش"
        '
        'GridDasturat
        '
        Me.GridDasturat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridDasturat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridDasturat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridDasturat.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridDasturat.ForeColor = System.Drawing.Color.Black
        Me.GridDasturat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridDasturat.Location = New System.Drawing.Point(0, 38)
        '
        '
        '
        Me.GridDasturat.MasterTemplate.AllowAddNewRow = False
        Me.GridDasturat.MasterTemplate.AllowCellContextMenu = False
        Me.GridDasturat.MasterTemplate.AutoGenerateColumns = False
        Me.GridDasturat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Dastour_ID"
        GridViewTextBoxColumn1.HeaderText = "Dastour_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "column1"
        GridViewImageColumn2.EnableExpressionEditor = False
        GridViewImageColumn2.FieldName = "Img_Vaziyat"
        GridViewImageColumn2.HeaderText = "وضعیت"
        GridViewImageColumn2.Name = "Img_Vaziyat"
        GridViewImageColumn2.Width = 48
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn2.HeaderText = "فعالیت"
        GridViewTextBoxColumn2.Name = "column2"
        GridViewTextBoxColumn2.Width = 150
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Sherkat_Title"
        GridViewTextBoxColumn3.HeaderText = "شرکت / پیمانکار"
        GridViewTextBoxColumn3.Name = "column3"
        GridViewTextBoxColumn3.Width = 134
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "NameFamily"
        GridViewTextBoxColumn4.HeaderText = "نام و خانوادگی مجری"
        GridViewTextBoxColumn4.Name = "column4"
        GridViewTextBoxColumn4.Width = 94
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "Gajet_Title"
        GridViewTextBoxColumn5.HeaderText = "گجت"
        GridViewTextBoxColumn5.Name = "column5"
        GridViewTextBoxColumn5.Width = 70
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "PM_Code"
        GridViewTextBoxColumn6.HeaderText = "کد PM"
        GridViewTextBoxColumn6.Name = "column6"
        GridViewTextBoxColumn6.Width = 94
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "Vista_Tag"
        GridViewTextBoxColumn7.HeaderText = "تگ ویستا"
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.Name = "column7"
        GridViewTextBoxColumn7.Width = 84
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Tarikhe_Sodour"
        GridViewTextBoxColumn8.HeaderText = "تاریخ"
        GridViewTextBoxColumn8.Name = "Tarikhe_Sodour"
        GridViewTextBoxColumn8.SortOrder = Telerik.WinControls.UI.RadSortOrder.Ascending
        GridViewTextBoxColumn8.Width = 41
        GridViewTextBoxColumn9.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn9.HeaderText = "منطقه"
        GridViewTextBoxColumn9.Name = "Mantaghe_Title"
        GridViewTextBoxColumn10.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn10.HeaderText = "ناحیه"
        GridViewTextBoxColumn10.Name = "Nahiye_Title"
        GridViewTextBoxColumn10.Width = 53
        GridViewTextBoxColumn11.EnableExpressionEditor = False
        GridViewTextBoxColumn11.FieldName = "Vaziyat"
        GridViewTextBoxColumn11.HeaderText = "Vaziyat"
        GridViewTextBoxColumn11.IsVisible = False
        GridViewTextBoxColumn11.Name = "Vaziyat"
        GridViewTextBoxColumn11.Width = 47
        Me.GridDasturat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewImageColumn2, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11})
        Me.GridDasturat.MasterTemplate.EnableFiltering = True
        Me.GridDasturat.MasterTemplate.MultiSelect = True
        Me.GridDasturat.MasterTemplate.ShowGroupedColumns = True
        Me.GridDasturat.MasterTemplate.ShowRowHeaderColumn = False
        SortDescriptor1.PropertyName = "Tarikhe_Sodour"
        Me.GridDasturat.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        Me.GridDasturat.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridDasturat.Name = "GridDasturat"
        Me.GridDasturat.ReadOnly = True
        Me.GridDasturat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridDasturat.Size = New System.Drawing.Size(727, 238)
        Me.GridDasturat.TabIndex = 9
        Me.GridDasturat.Text = "RadGridView1"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.RadGroupBox1)
        Me.SplitPanel2.Location = New System.Drawing.Point(0, 280)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(727, 276)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.BtnShowAllPoint)
        Me.RadGroupBox1.Controls.Add(Me.axToolbarControl1)
        Me.RadGroupBox1.Controls.Add(Me.axMapControl1)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(727, 276)
        Me.RadGroupBox1.TabIndex = 53
        '
        'BtnShowAllPoint
        '
        Me.BtnShowAllPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPoint.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShowAllPoint.Image = My.Resources.Resources.Point
        Me.BtnShowAllPoint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowAllPoint.Location = New System.Drawing.Point(668, 10)
        Me.BtnShowAllPoint.Name = "BtnShowAllPoint"
        Me.BtnShowAllPoint.Size = New System.Drawing.Size(44, 64)
        Me.BtnShowAllPoint.TabIndex = 45
        '
        'axToolbarControl1
        '
        Me.axToolbarControl1.Location = New System.Drawing.Point(17, 21)
        Me.axToolbarControl1.Name = "axToolbarControl1"
        Me.axToolbarControl1.OcxState = CType(resources.GetObject("axToolbarControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axToolbarControl1.Size = New System.Drawing.Size(389, 28)
        Me.axToolbarControl1.TabIndex = 44
        '
        'axMapControl1
        '
        Me.axMapControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.axMapControl1.Location = New System.Drawing.Point(5, 10)
        Me.axMapControl1.Name = "axMapControl1"
        Me.axMapControl1.OcxState = CType(resources.GetObject("axMapControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axMapControl1.Size = New System.Drawing.Size(717, 261)
        Me.axMapControl1.TabIndex = 43
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem01, Me.ToolStripMenuItem02, Me.ToolStripMenuItemExcelExport, Me.ToolStripMenuItemPdfExport, Me.ToolStripMenuItemCSVExport, Me.ToolStripMenuItemHTMLExport, Me.DeleteDastourToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(157, 180)
        '
        'ToolStripMenuItem01
        '
        Me.ToolStripMenuItem01.Name = "ToolStripMenuItem01"
        Me.ToolStripMenuItem01.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem01.Text = "نمایش شناسنامه"
        '
        'ToolStripMenuItem02
        '
        Me.ToolStripMenuItem02.Name = "ToolStripMenuItem02"
        Me.ToolStripMenuItem02.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem02.Text = "صدور دستور کار"
        Me.ToolStripMenuItem02.Visible = True
        '
        'ToolStripMenuItemExcelExport
        '
        Me.ToolStripMenuItemExcelExport.Name = "ToolStripMenuItemExcelExport"
        Me.ToolStripMenuItemExcelExport.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItemExcelExport.Text = "تهیه فایل Excel"
        '
        'ToolStripMenuItemPdfExport
        '
        Me.ToolStripMenuItemPdfExport.Name = "ToolStripMenuItemPdfExport"
        Me.ToolStripMenuItemPdfExport.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItemPdfExport.Text = "تهیه فایل Pdf"
        Me.ToolStripMenuItemPdfExport.Visible = False
        '
        'ToolStripMenuItemCSVExport
        '
        Me.ToolStripMenuItemCSVExport.Name = "ToolStripMenuItemCSVExport"
        Me.ToolStripMenuItemCSVExport.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItemCSVExport.Text = "تهیه فایل CSV"
        '
        'ToolStripMenuItemHTMLExport
        '
        Me.ToolStripMenuItemHTMLExport.Name = "ToolStripMenuItemHTMLExport"
        Me.ToolStripMenuItemHTMLExport.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItemHTMLExport.Text = "تهیه فایل HTML"
        '
        'DeleteDastourToolStripMenuItem
        '
        Me.DeleteDastourToolStripMenuItem.Name = "DeleteDastourToolStripMenuItem"
        Me.DeleteDastourToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DeleteDastourToolStripMenuItem.Text = "حذف دستور کار"
        '
        'FrmDasturKar_Koli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 556)
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnImport)
        Me.Name = "FrmDasturKar_Koli"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نمایش دستور کارها"
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        Me.SplitPanel1.PerformLayout()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnImport As Telerik.WinControls.UI.RadButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents GridDasturat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnShowAllPoint As Telerik.WinControls.UI.RadButton
    Private WithEvents axToolbarControl1 As ESRI.ArcGIS.Controls.AxToolbarControl
    Private WithEvents axMapControl1 As ESRI.ArcGIS.Controls.AxMapControl
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExcelExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPdfExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCSVExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHTMLExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteDastourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BtnShow As Telerik.WinControls.UI.RadButton
End Class
