<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Radformtest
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
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.Group1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Group2 = New Telerik.WinControls.UI.RadGroupBox()
        CType(Me.RadGridView1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGridView1
        '
        Me.RadGridView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadGridView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridView1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RadGridView1.ForeColor = System.Drawing.Color.Black
        Me.RadGridView1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridView1.Location = New System.Drawing.Point(644, 12)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.EnableAlternatingRowColor = True
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.ReadOnly = True
        Me.RadGridView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGridView1.ShowGroupPanel = False
        Me.RadGridView1.Size = New System.Drawing.Size(493, 523)
        Me.RadGridView1.TabIndex = 1
        Me.RadGridView1.Text = "RadGridView1"
        '
        'Group1
        '
        Me.Group1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group1.HeaderText = "وضعیت شبکه"
        Me.Group1.Location = New System.Drawing.Point(12, 12)
        Me.Group1.Name = "Group1"
        Me.Group1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group1.Size = New System.Drawing.Size(616, 50)
        Me.Group1.TabIndex = 2
        Me.Group1.Text = "وضعیت شبکه"
        '
        'Group2
        '
        Me.Group2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group2.HeaderText = "وضعیت منهول"
        Me.Group2.Location = New System.Drawing.Point(12, 68)
        Me.Group2.Name = "Group2"
        Me.Group2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group2.Size = New System.Drawing.Size(616, 50)
        Me.Group2.TabIndex = 3
        Me.Group2.Text = "وضعیت منهول"
        '
        'Radformtest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1149, 562)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.RadGridView1)
        Me.Name = "Radformtest"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Radformtest"
        CType(Me.RadGridView1.MasterTemplate, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Group1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Group2 As Telerik.WinControls.UI.RadGroupBox
End Class
