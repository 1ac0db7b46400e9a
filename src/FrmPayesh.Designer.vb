<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPayesh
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
        Me.Pic_Take = New System.Windows.Forms.PictureBox()
        Me.BtnShowCamera = New Telerik.WinControls.UI.RadButton()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic_Take
        '
        Me.Pic_Take.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_Take.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pic_Take.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_Take.Location = New System.Drawing.Point(12, 12)
        Me.Pic_Take.Name = "Pic_Take"
        Me.Pic_Take.Size = New System.Drawing.Size(480, 360)
        Me.Pic_Take.TabIndex = 0
        Me.Pic_Take.TabStop = False
        '
        'BtnShowCamera
        '
        Me.BtnShowCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowCamera.Location = New System.Drawing.Point(380, 384)
        Me.BtnShowCamera.Name = "BtnShowCamera"
        Me.BtnShowCamera.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnShowCamera.Size = New System.Drawing.Size(112, 31)
        Me.BtnShowCamera.TabIndex = 1
        Me.BtnShowCamera.Text = "دوربین"
        '
        'FrmPayesh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 427)
        Me.Controls.Add(Me.BtnShowCamera)
        Me.Controls.Add(Me.Pic_Take)
        Me.Name = "FrmPayesh"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پایش"
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pic_Take As System.Windows.Forms.PictureBox
    Friend WithEvents BtnShowCamera As Telerik.WinControls.UI.RadButton
End Class
