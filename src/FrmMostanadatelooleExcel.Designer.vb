<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMostanadatelooleExcel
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.BtnImport = New Telerik.WinControls.UI.RadButton()
        Me.BtnEntekhabeKarmand = New Telerik.WinControls.UI.RadButton()
        Me.RadTextBox1 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnAdd_DastureAmal = New Telerik.WinControls.UI.RadButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DrpAmaliyateLoole = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemExcelExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPdfExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCSVExport = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnAdd_DastureAmal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpAmaliyateLoole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGridView1
        '
        Me.RadGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadGridView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadGridView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridView1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RadGridView1.ForeColor = System.Drawing.Color.Black
        Me.RadGridView1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridView1.Location = New System.Drawing.Point(12, 57)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridView1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.ReadOnly = True
        Me.RadGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridView1.ShowGroupPanel = False
        Me.RadGridView1.Size = New System.Drawing.Size(730, 277)
        Me.RadGridView1.TabIndex = 10
        Me.RadGridView1.Text = "RadGridView1"
        '
        'BtnImport
        '
        Me.BtnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImport.Location = New System.Drawing.Point(612, 12)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(130, 39)
        Me.BtnImport.TabIndex = 11
        Me.BtnImport.Text = "خواندن فایل اکسل"
        '
        'BtnEntekhabeKarmand
        '
        Me.BtnEntekhabeKarmand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEntekhabeKarmand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntekhabeKarmand.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEntekhabeKarmand.Location = New System.Drawing.Point(89, 340)
        Me.BtnEntekhabeKarmand.Name = "BtnEntekhabeKarmand"
        Me.BtnEntekhabeKarmand.Size = New System.Drawing.Size(153, 21)
        Me.BtnEntekhabeKarmand.TabIndex = 18
        Me.BtnEntekhabeKarmand.Text = "انتخاب کارمند / تبلت"
        '
        'RadTextBox1
        '
        Me.RadTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadTextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTextBox1.Location = New System.Drawing.Point(248, 340)
        Me.RadTextBox1.Name = "RadTextBox1"
        Me.RadTextBox1.ReadOnly = True
        Me.RadTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadTextBox1.Size = New System.Drawing.Size(418, 21)
        Me.RadTextBox1.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(672, 342)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "مجری : "
        '
        'BtnAdd_DastureAmal
        '
        Me.BtnAdd_DastureAmal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAdd_DastureAmal.Enabled = False
        Me.BtnAdd_DastureAmal.Image = My.Resources.Resources.accept
        Me.BtnAdd_DastureAmal.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAdd_DastureAmal.Location = New System.Drawing.Point(12, 382)
        Me.BtnAdd_DastureAmal.Name = "BtnAdd_DastureAmal"
        Me.BtnAdd_DastureAmal.Size = New System.Drawing.Size(130, 33)
        Me.BtnAdd_DastureAmal.TabIndex = 19
        Me.BtnAdd_DastureAmal.Text = "ثبت"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DrpAmaliyateLoole
        '
        Me.DrpAmaliyateLoole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpAmaliyateLoole.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpAmaliyateLoole.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpAmaliyateLoole.Location = New System.Drawing.Point(174, 16)
        Me.DrpAmaliyateLoole.Name = "DrpAmaliyateLoole"
        Me.DrpAmaliyateLoole.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpAmaliyateLoole.Size = New System.Drawing.Size(338, 21)
        Me.DrpAmaliyateLoole.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(518, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "عنوان فعالیت :"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(154, 382)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(568, 23)
        Me.ProgressBar1.TabIndex = 63
        Me.ProgressBar1.Visible = False
        '
        'RadButton1
        '
        Me.RadButton1.Enabled = False
        Me.RadButton1.Image = My.Resources.Resources.images__3_
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadButton1.Location = New System.Drawing.Point(12, 16)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(130, 33)
        Me.RadButton1.TabIndex = 64
        Me.RadButton1.Text = "کنترل فایل اکسل"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemExcelExport, Me.ToolStripMenuItemPdfExport, Me.ToolStripMenuItemCSVExport})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 70)
        '
        'ToolStripMenuItemExcelExport
        '
        Me.ToolStripMenuItemExcelExport.Name = "ToolStripMenuItemExcelExport"
        Me.ToolStripMenuItemExcelExport.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripMenuItemExcelExport.Text = "تهیه فایل Excel"
        '
        'ToolStripMenuItemPdfExport
        '
        Me.ToolStripMenuItemPdfExport.Name = "ToolStripMenuItemPdfExport"
        Me.ToolStripMenuItemPdfExport.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripMenuItemPdfExport.Text = "تهیه فایل Pdf"
        '
        'ToolStripMenuItemCSVExport
        '
        Me.ToolStripMenuItemCSVExport.Name = "ToolStripMenuItemCSVExport"
        Me.ToolStripMenuItemCSVExport.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripMenuItemCSVExport.Text = "تهیه فایل CSV"
        '
        'FrmMostanadatelooleExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 427)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.DrpAmaliyateLoole)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnAdd_DastureAmal)
        Me.Controls.Add(Me.BtnEntekhabeKarmand)
        Me.Controls.Add(Me.RadTextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RadGridView1)
        Me.Controls.Add(Me.BtnImport)
        Me.Name = "FrmMostanadatelooleExcel"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "انتقال مستندات لوله"
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnAdd_DastureAmal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpAmaliyateLoole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnImport As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnEntekhabeKarmand As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadTextBox1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnAdd_DastureAmal As Telerik.WinControls.UI.RadButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DrpAmaliyateLoole As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemExcelExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPdfExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCSVExport As System.Windows.Forms.ToolStripMenuItem
End Class
