<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadForm1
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
        Me.BtnConvert = New System.Windows.Forms.Button()
        Me.TxtLon = New System.Windows.Forms.TextBox()
        Me.TxtLat = New System.Windows.Forms.TextBox()
        Me.TxtUTM_Y = New System.Windows.Forms.TextBox()
        Me.TxtUTM_X = New System.Windows.Forms.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnConvert
        '
        Me.BtnConvert.Location = New System.Drawing.Point(391, 147)
        Me.BtnConvert.Name = "BtnConvert"
        Me.BtnConvert.Size = New System.Drawing.Size(111, 34)
        Me.BtnConvert.TabIndex = 0
        Me.BtnConvert.Text = "Convert"
        Me.BtnConvert.UseVisualStyleBackColor = True
        '
        'TxtLon
        '
        Me.TxtLon.Location = New System.Drawing.Point(89, 95)
        Me.TxtLon.Name = "TxtLon"
        Me.TxtLon.Size = New System.Drawing.Size(200, 20)
        Me.TxtLon.TabIndex = 1
        '
        'TxtLat
        '
        Me.TxtLat.Location = New System.Drawing.Point(89, 121)
        Me.TxtLat.Name = "TxtLat"
        Me.TxtLat.Size = New System.Drawing.Size(200, 20)
        Me.TxtLat.TabIndex = 2
        '
        'TxtUTM_Y
        '
        Me.TxtUTM_Y.Location = New System.Drawing.Point(391, 121)
        Me.TxtUTM_Y.Name = "TxtUTM_Y"
        Me.TxtUTM_Y.Size = New System.Drawing.Size(152, 20)
        Me.TxtUTM_Y.TabIndex = 4
        '
        'TxtUTM_X
        '
        Me.TxtUTM_X.Location = New System.Drawing.Point(391, 95)
        Me.TxtUTM_X.Name = "TxtUTM_X"
        Me.TxtUTM_X.Size = New System.Drawing.Size(152, 20)
        Me.TxtUTM_X.TabIndex = 3
        '
        'RadForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 447)
        Me.Controls.Add(Me.TxtUTM_Y)
        Me.Controls.Add(Me.TxtUTM_X)
        Me.Controls.Add(Me.TxtLat)
        Me.Controls.Add(Me.TxtLon)
        Me.Controls.Add(Me.BtnConvert)
        Me.Name = "RadForm1"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "RadForm1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnConvert As System.Windows.Forms.Button
    Friend WithEvents TxtLon As System.Windows.Forms.TextBox
    Friend WithEvents TxtLat As System.Windows.Forms.TextBox
    Friend WithEvents TxtUTM_Y As System.Windows.Forms.TextBox
    Friend WithEvents TxtUTM_X As System.Windows.Forms.TextBox
End Class
