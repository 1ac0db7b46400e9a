<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminTagHFRead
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BtnFaghedeTag = New Telerik.WinControls.UI.RadButton()
        Me.TxtPortName = New System.Windows.Forms.TextBox()
        Me.LblPortName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.BtnFaghedeTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(20, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 52
        Me.TextBox1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'BtnFaghedeTag
        '
        Me.BtnFaghedeTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnFaghedeTag.Location = New System.Drawing.Point(145, 136)
        Me.BtnFaghedeTag.Name = "BtnFaghedeTag"
        Me.BtnFaghedeTag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnFaghedeTag.Size = New System.Drawing.Size(103, 41)
        Me.BtnFaghedeTag.TabIndex = 49
        Me.BtnFaghedeTag.Text = "مانع"
        Me.BtnFaghedeTag.Visible = False
        '
        'TxtPortName
        '
        Me.TxtPortName.Location = New System.Drawing.Point(120, 218)
        Me.TxtPortName.Name = "TxtPortName"
        Me.TxtPortName.Size = New System.Drawing.Size(36, 20)
        Me.TxtPortName.TabIndex = 51
        Me.TxtPortName.Text = "7"
        '
        'LblPortName
        '
        Me.LblPortName.AutoSize = True
        Me.LblPortName.Location = New System.Drawing.Point(101, 221)
        Me.LblPortName.Name = "LblPortName"
        Me.LblPortName.Size = New System.Drawing.Size(13, 13)
        Me.LblPortName.TabIndex = 50
        Me.LblPortName.Text = "2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "port name : "
        '
        'Timer2
        '
        Me.Timer2.Interval = 300
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Location = New System.Drawing.Point(11, 108)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(103, 41)
        Me.RadButton3.TabIndex = 47
        Me.RadButton3.Text = "انصراف"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Loader_win8_01
        Me.PictureBox1.Location = New System.Drawing.Point(46, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 39)
        Me.PictureBox1.TabIndex = 46
        Me.PictureBox1.TabStop = False
        '
        'FrmAdminTagHFRead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(131, 161)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BtnFaghedeTag)
        Me.Controls.Add(Me.TxtPortName)
        Me.Controls.Add(Me.LblPortName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadButton3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "FrmAdminTagHFRead"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "جستجو"
        CType(Me.BtnFaghedeTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BtnFaghedeTag As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtPortName As System.Windows.Forms.TextBox
    Friend WithEvents LblPortName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
