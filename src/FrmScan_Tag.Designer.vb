<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScan_Tag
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblPortName = New System.Windows.Forms.Label()
        Me.TxtPortName = New System.Windows.Forms.TextBox()
        Me.BtnFaghedeTag = New Telerik.WinControls.UI.RadButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnFaghedeTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MiveRa.My.Resources.Resources.Loader_win8_01
        Me.PictureBox1.Location = New System.Drawing.Point(84, 47)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 39)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Location = New System.Drawing.Point(49, 92)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(103, 41)
        Me.RadButton3.TabIndex = 41
        Me.RadButton3.Text = "انصراف"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "port name : "
        '
        'LblPortName
        '
        Me.LblPortName.AutoSize = True
        Me.LblPortName.Location = New System.Drawing.Point(81, 218)
        Me.LblPortName.Name = "LblPortName"
        Me.LblPortName.Size = New System.Drawing.Size(13, 13)
        Me.LblPortName.TabIndex = 43
        Me.LblPortName.Text = "2"
        '
        'TxtPortName
        '
        Me.TxtPortName.Location = New System.Drawing.Point(100, 215)
        Me.TxtPortName.Name = "TxtPortName"
        Me.TxtPortName.Size = New System.Drawing.Size(36, 20)
        Me.TxtPortName.TabIndex = 44
        Me.TxtPortName.Text = "7"
        '
        'BtnFaghedeTag
        '
        Me.BtnFaghedeTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnFaghedeTag.Location = New System.Drawing.Point(49, 139)
        Me.BtnFaghedeTag.Name = "BtnFaghedeTag"
        Me.BtnFaghedeTag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnFaghedeTag.Size = New System.Drawing.Size(103, 41)
        Me.BtnFaghedeTag.TabIndex = 42
        Me.BtnFaghedeTag.Text = "مانع"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 300
        '
        'FrmScan_Tag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 240)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BtnFaghedeTag)
        Me.Controls.Add(Me.TxtPortName)
        Me.Controls.Add(Me.LblPortName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadButton3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "FrmScan_Tag"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "جستجو"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnFaghedeTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblPortName As System.Windows.Forms.Label
    Friend WithEvents TxtPortName As System.Windows.Forms.TextBox
    Friend WithEvents BtnFaghedeTag As Telerik.WinControls.UI.RadButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
