<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminRegister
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
        Me.BtnLogin = New Telerik.WinControls.UI.RadButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox
        Me.MskExpireDate = New System.Windows.Forms.MaskedTextBox
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton
        CType(Me.BtnLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnLogin
        '
        Me.BtnLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnLogin.Image = My.Resources.Resources.accept
        Me.BtnLogin.Location = New System.Drawing.Point(12, 90)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnLogin.Size = New System.Drawing.Size(202, 33)
        Me.BtnLogin.TabIndex = 60
        Me.BtnLogin.Text = "ثبت"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(112, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(71, 14)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "تاریخ انقضاء :"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.MskExpireDate)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(200, 72)
        Me.RadGroupBox1.TabIndex = 1
        '
        'MskExpireDate
        '
        Me.MskExpireDate.Location = New System.Drawing.Point(18, 21)
        Me.MskExpireDate.Mask = "####/##/##"
        Me.MskExpireDate.Name = "MskExpireDate"
        Me.MskExpireDate.Size = New System.Drawing.Size(89, 20)
        Me.MskExpireDate.TabIndex = 63
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Location = New System.Drawing.Point(10, 129)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(202, 33)
        Me.RadButton1.TabIndex = 61
        Me.RadButton1.Text = "مشاهده اطلاعات فعلی"
        '
        'FrmAdminRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 178)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.BtnLogin)
        Me.Name = "FrmAdminRegister"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "رجیستری"
        CType(Me.BtnLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnLogin As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents MskExpireDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
