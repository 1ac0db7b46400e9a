<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMostanadatLoole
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
        Me.BtnEntekhabeKarmand = New Telerik.WinControls.UI.RadButton()
        Me.TxtMostanad_Path = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtMostanad_Name = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMostanad_Date = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMostanad_Path, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMostanad_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMostanad_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnEntekhabeKarmand
        '
        Me.BtnEntekhabeKarmand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntekhabeKarmand.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEntekhabeKarmand.Location = New System.Drawing.Point(12, 12)
        Me.BtnEntekhabeKarmand.Name = "BtnEntekhabeKarmand"
        Me.BtnEntekhabeKarmand.Size = New System.Drawing.Size(32, 21)
        Me.BtnEntekhabeKarmand.TabIndex = 70
        Me.BtnEntekhabeKarmand.Text = "..."
        '
        'TxtMostanad_Path
        '
        Me.TxtMostanad_Path.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMostanad_Path.Location = New System.Drawing.Point(50, 12)
        Me.TxtMostanad_Path.Name = "TxtMostanad_Path"
        Me.TxtMostanad_Path.ReadOnly = True
        Me.TxtMostanad_Path.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtMostanad_Path.Size = New System.Drawing.Size(338, 21)
        Me.TxtMostanad_Path.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(394, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "فایل:"
        '
        'TxtMostanad_Name
        '
        Me.TxtMostanad_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMostanad_Name.Location = New System.Drawing.Point(50, 39)
        Me.TxtMostanad_Name.Name = "TxtMostanad_Name"
        Me.TxtMostanad_Name.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtMostanad_Name.Size = New System.Drawing.Size(338, 21)
        Me.TxtMostanad_Name.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(394, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "نام سند:"
        '
        'TxtMostanad_Date
        '
        Me.TxtMostanad_Date.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMostanad_Date.Location = New System.Drawing.Point(50, 66)
        Me.TxtMostanad_Date.Name = "TxtMostanad_Date"
        Me.TxtMostanad_Date.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtMostanad_Date.Size = New System.Drawing.Size(338, 21)
        Me.TxtMostanad_Date.TabIndex = 80
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(394, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "تاریخ:"
        '
        'RadButton2
        '
        Me.RadButton2.Image = My.Resources.Resources.accept
        Me.RadButton2.Location = New System.Drawing.Point(12, 93)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton2.Size = New System.Drawing.Size(114, 31)
        Me.RadButton2.TabIndex = 81
        Me.RadButton2.Text = "افزودن"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmMostanadatLoole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 130)
        Me.Controls.Add(Me.RadButton2)
        Me.Controls.Add(Me.TxtMostanad_Date)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtMostanad_Name)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnEntekhabeKarmand)
        Me.Controls.Add(Me.TxtMostanad_Path)
        Me.Controls.Add(Me.Label3)
        Me.Name = "FrmMostanadatLoole"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "دریافت فایل مستندات لوله"
        CType(Me.BtnEntekhabeKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMostanad_Path, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMostanad_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMostanad_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnEntekhabeKarmand As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtMostanad_Path As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtMostanad_Name As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMostanad_Date As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
