<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGozareshTaahod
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
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.GridViewBoodje_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.TxtDastour = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKarshode = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtmane = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.GridViewBoodje_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewBoodje_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDastour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKarshode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmane, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewBoodje_Tbl
        '
        Me.GridViewBoodje_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewBoodje_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewBoodje_Tbl.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridViewBoodje_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewBoodje_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewBoodje_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        '
        '
        Me.GridViewBoodje_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewBoodje_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Faaliyate_Title"
        GridViewTextBoxColumn1.HeaderText = "عنوان فعالیت"
        GridViewTextBoxColumn1.Name = "Faaliyate_Title"
        GridViewTextBoxColumn1.Width = 132
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "TarikhS"
        GridViewTextBoxColumn2.HeaderText = "تاریخ ابتدا"
        GridViewTextBoxColumn2.Name = "TarikhS"
        GridViewTextBoxColumn2.Width = 127
        GridViewTextBoxColumn3.FieldName = "TarikhE"
        GridViewTextBoxColumn3.HeaderText = "تاریخ انتها"
        GridViewTextBoxColumn3.Name = "TarikhE"
        GridViewTextBoxColumn3.Width = 132
        GridViewTextBoxColumn4.FieldName = "Tedad"
        GridViewTextBoxColumn4.HeaderText = "تعداد"
        GridViewTextBoxColumn4.Name = "Tedad"
        GridViewTextBoxColumn4.Width = 79
        GridViewTextBoxColumn5.FieldName = "Faaliyat_ID"
        GridViewTextBoxColumn5.HeaderText = "Faaliyat_ID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "Faaliyat_ID"
        GridViewTextBoxColumn5.Width = 46
        GridViewTextBoxColumn6.FieldName = "Mantaghe_Title"
        GridViewTextBoxColumn6.HeaderText = "منطقه"
        GridViewTextBoxColumn6.Name = "Mantaghe_Title"
        GridViewTextBoxColumn6.Width = 67
        GridViewTextBoxColumn7.FieldName = "Nahiye_Title"
        GridViewTextBoxColumn7.HeaderText = "ناحیه"
        GridViewTextBoxColumn7.Name = "Nahiye_Title"
        GridViewTextBoxColumn7.Width = 82
        GridViewTextBoxColumn8.FieldName = "Mantaghe_ID"
        GridViewTextBoxColumn8.HeaderText = "Mantaghe_ID"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "Mantaghe_ID"
        GridViewTextBoxColumn8.Width = 47
        GridViewTextBoxColumn9.FieldName = "Nahiye_ID"
        GridViewTextBoxColumn9.HeaderText = "Nahiye_ID"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "Nahiye_ID"
        GridViewTextBoxColumn9.Width = 47
        Me.GridViewBoodje_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9})
        Me.GridViewBoodje_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        Me.GridViewBoodje_Tbl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridViewBoodje_Tbl.Name = "GridViewBoodje_Tbl"
        Me.GridViewBoodje_Tbl.ReadOnly = True
        Me.GridViewBoodje_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewBoodje_Tbl.ShowGroupPanel = False
        Me.GridViewBoodje_Tbl.Size = New System.Drawing.Size(615, 187)
        Me.GridViewBoodje_Tbl.TabIndex = 66
        Me.GridViewBoodje_Tbl.Text = "RadGridView1"
        '
        'TxtDastour
        '
        Me.TxtDastour.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDastour.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDastour.Location = New System.Drawing.Point(306, 206)
        Me.TxtDastour.Name = "TxtDastour"
        Me.TxtDastour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtDastour.Size = New System.Drawing.Size(165, 21)
        Me.TxtDastour.TabIndex = 68
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(475, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(155, 16)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "تعداد دستورات صادر شده :"
        '
        'txtKarshode
        '
        Me.txtKarshode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKarshode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKarshode.Location = New System.Drawing.Point(306, 233)
        Me.txtKarshode.Name = "txtKarshode"
        Me.txtKarshode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtKarshode.Size = New System.Drawing.Size(165, 21)
        Me.txtKarshode.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(475, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(124, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "تعداد کار انجام شده :"
        '
        'txtmane
        '
        Me.txtmane.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtmane.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmane.Location = New System.Drawing.Point(306, 260)
        Me.txtmane.Name = "txtmane"
        Me.txtmane.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtmane.Size = New System.Drawing.Size(165, 21)
        Me.txtmane.TabIndex = 60
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(475, 262)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "تعداد موانع :"
        '
        'FrmGozareshTaahod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 285)
        Me.Controls.Add(Me.txtmane)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtKarshode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDastour)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GridViewBoodje_Tbl)
        Me.Name = "FrmGozareshTaahod"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "گزارش تعهد"
        CType(Me.GridViewBoodje_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewBoodje_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDastour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKarshode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridViewBoodje_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TxtDastour As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKarshode As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtmane As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
