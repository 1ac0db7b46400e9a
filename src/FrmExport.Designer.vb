<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExport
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
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnExport = New Telerik.WinControls.UI.RadButton()
        Me.BtnImport = New Telerik.WinControls.UI.RadButton()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton4 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton5 = New Telerik.WinControls.UI.RadButton()
        CType(Me.BtnExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(323, 122)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 38)
        Me.Button10.TabIndex = 35
        Me.Button10.Text = "Export"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(323, 166)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(140, 38)
        Me.Button13.TabIndex = 38
        Me.Button13.Text = "import"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BtnExport
        '
        Me.BtnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnExport.Image = My.Resources.Resources.accept
        Me.BtnExport.Location = New System.Drawing.Point(12, 99)
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnExport.Size = New System.Drawing.Size(227, 38)
        Me.BtnExport.TabIndex = 52
        Me.BtnExport.Text = "خروجی سازی از تبلت"
        '
        'BtnImport
        '
        Me.BtnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImport.Image = My.Resources.Resources.accept
        Me.BtnImport.Location = New System.Drawing.Point(12, 143)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnImport.Size = New System.Drawing.Size(227, 37)
        Me.BtnImport.TabIndex = 53
        Me.BtnImport.Text = "بارگیری اطلاعات تبلت"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Image = My.Resources.Resources.accept
        Me.RadButton1.Location = New System.Drawing.Point(12, 56)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(227, 37)
        Me.RadButton1.TabIndex = 55
        Me.RadButton1.Text = "بارگذاری دستور کار در تبلت"
        '
        'RadButton2
        '
        Me.RadButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton2.Image = My.Resources.Resources.accept
        Me.RadButton2.Location = New System.Drawing.Point(12, 12)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(227, 38)
        Me.RadButton2.TabIndex = 54
        Me.RadButton2.Text = "تهیه دستور کار تبلت"
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Image = My.Resources.Resources.accept
        Me.RadButton3.Location = New System.Drawing.Point(12, 186)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(227, 38)
        Me.RadButton3.TabIndex = 56
        Me.RadButton3.Text = "خروجی سازی از تبلت (تاریخ)"
        '
        'RadButton4
        '
        Me.RadButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton4.Image = My.Resources.Resources.accept
        Me.RadButton4.Location = New System.Drawing.Point(12, 230)
        Me.RadButton4.Name = "RadButton4"
        Me.RadButton4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton4.Size = New System.Drawing.Size(227, 38)
        Me.RadButton4.TabIndex = 57
        Me.RadButton4.Text = "خروجی تگ های تعریف شده از سرور"
        '
        'RadButton5
        '
        Me.RadButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton5.Image = My.Resources.Resources.accept
        Me.RadButton5.Location = New System.Drawing.Point(12, 274)
        Me.RadButton5.Name = "RadButton5"
        Me.RadButton5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton5.Size = New System.Drawing.Size(227, 38)
        Me.RadButton5.TabIndex = 58
        Me.RadButton5.Text = "بارگذاری تگ تعریف شده در تبلت"
        '
        'FrmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(252, 323)
        Me.Controls.Add(Me.RadButton5)
        Me.Controls.Add(Me.RadButton4)
        Me.Controls.Add(Me.RadButton3)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.BtnImport)
        Me.Controls.Add(Me.BtnExport)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button10)
        Me.Name = "FrmExport"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "خروجی سازی"
        CType(Me.BtnExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnExport As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnImport As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton4 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton5 As Telerik.WinControls.UI.RadButton
End Class
