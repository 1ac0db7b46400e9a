<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputGrade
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
        Me.TxtPMCode2 = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtPMCode1 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFID = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnFaaliyat_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.TxtGrade = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.TxtPMCode2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPMCode1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnFaaliyat_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtPMCode2
        '
        Me.TxtPMCode2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMCode2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPMCode2.Location = New System.Drawing.Point(101, 61)
        Me.TxtPMCode2.Name = "TxtPMCode2"
        Me.TxtPMCode2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtPMCode2.Size = New System.Drawing.Size(165, 21)
        Me.TxtPMCode2.TabIndex = 62
        Me.TxtPMCode2.Text = "061316020212022409300"
        '
        'TxtPMCode1
        '
        Me.TxtPMCode1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPMCode1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPMCode1.Location = New System.Drawing.Point(101, 34)
        Me.TxtPMCode1.Name = "TxtPMCode1"
        Me.TxtPMCode1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtPMCode1.Size = New System.Drawing.Size(165, 21)
        Me.TxtPMCode1.TabIndex = 64
        Me.TxtPMCode1.Text = "061316020212022412800"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(270, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "کد لوله :"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(270, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "PM منهول 1:"
        '
        'TxtFID
        '
        Me.TxtFID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFID.Location = New System.Drawing.Point(101, 7)
        Me.TxtFID.Name = "TxtFID"
        Me.TxtFID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFID.Size = New System.Drawing.Size(165, 21)
        Me.TxtFID.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(270, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "PM منهول 2:"
        '
        'BtnFaaliyat_TblInsert
        '
        Me.BtnFaaliyat_TblInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnFaaliyat_TblInsert.Image = Global.MiveRa.My.Resources.Resources.accept
        Me.BtnFaaliyat_TblInsert.Location = New System.Drawing.Point(12, 115)
        Me.BtnFaaliyat_TblInsert.Name = "BtnFaaliyat_TblInsert"
        Me.BtnFaaliyat_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnFaaliyat_TblInsert.Size = New System.Drawing.Size(128, 31)
        Me.BtnFaaliyat_TblInsert.TabIndex = 65
        Me.BtnFaaliyat_TblInsert.Text = "ثبت فعالیت"
        '
        'TxtGrade
        '
        Me.TxtGrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtGrade.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGrade.Location = New System.Drawing.Point(101, 88)
        Me.TxtGrade.Name = "TxtGrade"
        Me.TxtGrade.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtGrade.Size = New System.Drawing.Size(165, 21)
        Me.TxtGrade.TabIndex = 67
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(270, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(63, 16)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "رتبه لوله :"
        '
        'frmInputGrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 158)
        Me.Controls.Add(Me.TxtGrade)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnFaaliyat_TblInsert)
        Me.Controls.Add(Me.TxtPMCode2)
        Me.Controls.Add(Me.TxtPMCode1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtFID)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmInputGrade"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "تعیین رتبه لوله"
        CType(Me.TxtPMCode2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPMCode1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnFaaliyat_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtPMCode2 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents TxtPMCode1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtFID As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnFaaliyat_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtGrade As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
