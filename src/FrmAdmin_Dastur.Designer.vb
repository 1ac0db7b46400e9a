<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdmin_Dastur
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdmin_Dastur))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnShowAllPoint = New Telerik.WinControls.UI.RadButton()
        Me.axToolbarControl1 = New ESRI.ArcGIS.Controls.AxToolbarControl()
        Me.axMapControl1 = New ESRI.ArcGIS.Controls.AxMapControl()
        Me.GridDasturat = New Telerik.WinControls.UI.RadGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.BtnShow = New Telerik.WinControls.UI.RadButton()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.BtnShowAllPoint)
        Me.RadGroupBox1.Controls.Add(Me.axToolbarControl1)
        Me.RadGroupBox1.Controls.Add(Me.axMapControl1)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(319, 502)
        Me.RadGroupBox1.TabIndex = 45
        '
        'BtnShowAllPoint
        '
        Me.BtnShowAllPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPoint.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShowAllPoint.Image = My.Resources.Resources.Point
        Me.BtnShowAllPoint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowAllPoint.Location = New System.Drawing.Point(270, 10)
        Me.BtnShowAllPoint.Name = "BtnShowAllPoint"
        Me.BtnShowAllPoint.Size = New System.Drawing.Size(44, 64)
        Me.BtnShowAllPoint.TabIndex = 45
        '
        'axToolbarControl1
        '
        Me.axToolbarControl1.Location = New System.Drawing.Point(5, 10)
        Me.axToolbarControl1.Name = "axToolbarControl1"
        Me.axToolbarControl1.OcxState = CType(resources.GetObject("axToolbarControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axToolbarControl1.Size = New System.Drawing.Size(309, 28)
        Me.axToolbarControl1.TabIndex = 44
        '
        'axMapControl1
        '
        Me.axMapControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.axMapControl1.Location = New System.Drawing.Point(5, 10)
        Me.axMapControl1.Name = "axMapControl1"
        Me.axMapControl1.OcxState = CType(resources.GetObject("axMapControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axMapControl1.Size = New System.Drawing.Size(309, 487)
        Me.axMapControl1.TabIndex = 43
        '
        'GridDasturat
        '
        Me.GridDasturat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridDasturat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridDasturat.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridDasturat.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridDasturat.ForeColor = System.Drawing.Color.Black
        Me.GridDasturat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridDasturat.Location = New System.Drawing.Point(337, 64)
        '
        'GridDasturat
        '
        Me.GridDasturat.MasterTemplate.AllowAddNewRow = False
        Me.GridDasturat.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Archive_ID"
        GridViewTextBoxColumn1.HeaderText = "Archive_ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Archive_ID"
        GridViewTextBoxColumn1.Width = 10
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "Tarikhe_Ejra_End"
        GridViewTextBoxColumn4.HeaderText = "تاریخ اجرا"
        GridViewTextBoxColumn4.Name = "Tarikhe_Ejra_End"
        GridViewTextBoxColumn4.Width = 75
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "PM_Code"
        GridViewTextBoxColumn5.HeaderText = "کد pm"
        GridViewTextBoxColumn5.Name = "PM_Code"
        GridViewTextBoxColumn5.Width = 82
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn6.HeaderText = "فعالیت"
        GridViewTextBoxColumn6.Name = "Faaliyate_Title"
        GridViewTextBoxColumn6.Width = 87
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "nameFamily"
        GridViewTextBoxColumn7.HeaderText = "کاربر"
        GridViewTextBoxColumn7.Name = "nameFamily"
        GridViewTextBoxColumn7.Width = 54
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "Faaliyat_ID"
        GridViewTextBoxColumn8.HeaderText = "Faaliyat_ID"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "Faaliyat_ID"
        GridViewTextBoxColumn8.Width = 10
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "Dastour_ID"
        GridViewTextBoxColumn9.HeaderText = "Dastour_ID"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "Dastour_ID"
        GridViewTextBoxColumn9.Width = 49
        GridViewTextBoxColumn10.EnableExpressionEditor = False
        GridViewTextBoxColumn10.FieldName = "Zamane_sarf_Shode_Koli"
        GridViewTextBoxColumn10.HeaderText = "مدت زمان"
        GridViewTextBoxColumn10.Name = "Zamane_sarf_Shode_Koli"
        GridViewTextBoxColumn10.Width = 73
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Zamane_sarf_Shode_be_Daghighe"
        GridViewTextBoxColumn2.HeaderText = "دقیقه"
        GridViewTextBoxColumn2.Name = "Zamane_sarf_Shode_be_Daghighe"
        GridViewTextBoxColumn2.Width = 35
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "Tarikhe_Sodour"
        GridViewTextBoxColumn3.HeaderText = "Tarikhe_Sodour"
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.Name = "Tarikhe_Sodour"
        GridViewTextBoxColumn3.Width = 46
        GridViewDataColumn14.EnableExpressionEditor = False
        GridViewDataColumn14.FieldName = "Tedade_Akse_Morede_niyaz"
        GridViewDataColumn14.HeaderText = "Tedade_Akse_Morede_niyaz"
        GridViewDataColumn14.IsVisible = False
        GridViewDataColumn14.Name = "Tedade_Akse_Morede_niyaz"
        GridViewDataColumn14.Width = 46
        Me.GridDasturat.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewDataColumn14})
        Me.GridDasturat.MasterTemplate.EnableFiltering = True
        Me.GridDasturat.MasterTemplate.MultiSelect = True
        Me.GridDasturat.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridDasturat.Name = "GridDasturat"
        Me.GridDasturat.ReadOnly = True
        Me.GridDasturat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridDasturat.Size = New System.Drawing.Size(422, 445)
        Me.GridDasturat.TabIndex = 47
        Me.GridDasturat.Text = "RadGridView2"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(698, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "تا تاریخ :"
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox2.Location = New System.Drawing.Point(592, 38)
        Me.MaskedTextBox2.Mask = "####/##/##"
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox2.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(698, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "از تاریخ :"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(592, 12)
        Me.MaskedTextBox1.Mask = "####/##/##"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox1.TabIndex = 59
        '
        'BtnShow
        '
        Me.BtnShow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShow.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnShow.Location = New System.Drawing.Point(497, 30)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(89, 28)
        Me.BtnShow.TabIndex = 63
        Me.BtnShow.Text = "نمایش"
        '
        'FrmAdmin_Dastur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 539)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MaskedTextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.GridDasturat)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Name = "FrmAdmin_Dastur"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نمایش گزارشات"
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDasturat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Private WithEvents axToolbarControl1 As ESRI.ArcGIS.Controls.AxToolbarControl
    Private WithEvents axMapControl1 As ESRI.ArcGIS.Controls.AxMapControl
    Friend WithEvents BtnShowAllPoint As Telerik.WinControls.UI.RadButton
    Friend WithEvents GridDasturat As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BtnShow As Telerik.WinControls.UI.RadButton
End Class
