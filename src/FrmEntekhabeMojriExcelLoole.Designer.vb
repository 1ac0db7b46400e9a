<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEntekhabeMojriExcelLoole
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
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DrpSherkat = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DrpManategh = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DrpPersonal = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DrpNavahi = New Telerik.WinControls.UI.RadDropDownList()
        Me.DrpGajet = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.DrpSherkat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpGajet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(656, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "ناحیه :"
        '
        'DrpSherkat
        '
        Me.DrpSherkat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpSherkat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpSherkat.Location = New System.Drawing.Point(227, 21)
        Me.DrpSherkat.Name = "DrpSherkat"
        Me.DrpSherkat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpSherkat.Size = New System.Drawing.Size(160, 21)
        Me.DrpSherkat.TabIndex = 13
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.Controls.Add(Me.DrpManategh)
        Me.RadGroupBox1.Controls.Add(Me.Label5)
        Me.RadGroupBox1.Controls.Add(Me.DrpPersonal)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.Controls.Add(Me.DrpNavahi)
        Me.RadGroupBox1.Controls.Add(Me.DrpGajet)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.Label3)
        Me.RadGroupBox1.Controls.Add(Me.DrpSherkat)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(729, 100)
        Me.RadGroupBox1.TabIndex = 25
        '
        'DrpManategh
        '
        Me.DrpManategh.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpManategh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpManategh.Location = New System.Drawing.Point(527, 21)
        Me.DrpManategh.Name = "DrpManategh"
        Me.DrpManategh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpManategh.Size = New System.Drawing.Size(125, 21)
        Me.DrpManategh.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(656, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "منطقه :"
        '
        'DrpPersonal
        '
        Me.DrpPersonal.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpPersonal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpPersonal.Location = New System.Drawing.Point(227, 55)
        Me.DrpPersonal.Name = "DrpPersonal"
        Me.DrpPersonal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpPersonal.Size = New System.Drawing.Size(160, 21)
        Me.DrpPersonal.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(146, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "تبلت :"
        '
        'DrpNavahi
        '
        Me.DrpNavahi.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpNavahi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpNavahi.Location = New System.Drawing.Point(527, 55)
        Me.DrpNavahi.Name = "DrpNavahi"
        Me.DrpNavahi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpNavahi.Size = New System.Drawing.Size(125, 21)
        Me.DrpNavahi.TabIndex = 11
        '
        'DrpGajet
        '
        Me.DrpGajet.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpGajet.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadListDataItem1.Text = "asus 5201"
        RadListDataItem2.Text = "asus 5202"
        RadListDataItem3.Text = "laptop hp probook"
        Me.DrpGajet.Items.Add(RadListDataItem1)
        Me.DrpGajet.Items.Add(RadListDataItem2)
        Me.DrpGajet.Items.Add(RadListDataItem3)
        Me.DrpGajet.Location = New System.Drawing.Point(21, 55)
        Me.DrpGajet.Name = "DrpGajet"
        Me.DrpGajet.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpGajet.Size = New System.Drawing.Size(121, 21)
        Me.DrpGajet.TabIndex = 17
        Me.DrpGajet.Text = "asus 5201"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(391, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "کارمند / مجری :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(391, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "پیمانکار / شرکت :"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadButton1.Location = New System.Drawing.Point(634, 126)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(110, 36)
        Me.RadButton1.TabIndex = 26
        Me.RadButton1.Text = "تایید"
        '
        'FrmEntekhabeMojriExcelLoole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 175)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.RadButton1)
        Me.Name = "FrmEntekhabeMojriExcelLoole"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "انتخاب مجری"
        CType(Me.DrpSherkat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.DrpManategh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpNavahi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpGajet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DrpSherkat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents DrpManategh As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DrpPersonal As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DrpNavahi As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents DrpGajet As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
