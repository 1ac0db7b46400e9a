<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmServer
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
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New Telerik.WinControls.UI.RadTextBox()
        Me.txtUsername = New Telerik.WinControls.UI.RadTextBox()
        Me.cmbDatabase = New Telerik.WinControls.UI.RadDropDownList()
        Me.cmbType = New Telerik.WinControls.UI.RadDropDownList()
        Me.cmbServer = New Telerik.WinControls.UI.RadDropDownList()
        Me.radLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.radLabel5 = New Telerik.WinControls.UI.RadLabel()
        Me.radLabel4 = New Telerik.WinControls.UI.RadLabel()
        Me.radLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.radLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.BtnExit = New Telerik.WinControls.UI.RadButton()
        Me.btnOk = New Telerik.WinControls.UI.RadButton()
        Me.BtnTest = New Telerik.WinControls.UI.RadButton()
        Me.cmdTypeSystem = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadLabel6 = New Telerik.WinControls.UI.RadLabel()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTypeSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.cmdTypeSystem)
        Me.RadGroupBox1.Controls.Add(Me.RadLabel6)
        Me.RadGroupBox1.Controls.Add(Me.PictureBox1)
        Me.RadGroupBox1.Controls.Add(Me.txtPassword)
        Me.RadGroupBox1.Controls.Add(Me.txtUsername)
        Me.RadGroupBox1.Controls.Add(Me.cmbDatabase)
        Me.RadGroupBox1.Controls.Add(Me.cmbType)
        Me.RadGroupBox1.Controls.Add(Me.cmbServer)
        Me.RadGroupBox1.Controls.Add(Me.radLabel3)
        Me.RadGroupBox1.Controls.Add(Me.radLabel5)
        Me.RadGroupBox1.Controls.Add(Me.radLabel4)
        Me.RadGroupBox1.Controls.Add(Me.radLabel1)
        Me.RadGroupBox1.Controls.Add(Me.radLabel2)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(490, 191)
        Me.RadGroupBox1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.Home_Server_icon
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(35, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(143, 143)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(206, 131)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(135, 20)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.Text = ""
        '
        'txtUsername
        '
        Me.txtUsername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsername.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(206, 105)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(135, 20)
        Me.txtUsername.TabIndex = 13
        Me.txtUsername.Text = "sa"
        '
        'cmbDatabase
        '
        RadListDataItem1.Text = "vista_db2"
        Me.cmbDatabase.Items.Add(RadListDataItem1)
        Me.cmbDatabase.Location = New System.Drawing.Point(206, 79)
        Me.cmbDatabase.Name = "cmbDatabase"
        Me.cmbDatabase.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbDatabase.Size = New System.Drawing.Size(135, 20)
        Me.cmbDatabase.TabIndex = 12
        Me.cmbDatabase.Text = "vista_db2"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem2.Text = "اس کیو ال"
        RadListDataItem3.Text = "ویندوز"
        Me.cmbType.Items.Add(RadListDataItem2)
        Me.cmbType.Items.Add(RadListDataItem3)
        Me.cmbType.Location = New System.Drawing.Point(206, 54)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbType.Size = New System.Drawing.Size(135, 20)
        Me.cmbType.TabIndex = 11
        Me.cmbType.Text = "اس کیو ال"
        '
        'cmbServer
        '
        RadListDataItem4.Text = "192.168.0.254"
        RadListDataItem5.Text = "."
        Me.cmbServer.Items.Add(RadListDataItem4)
        Me.cmbServer.Items.Add(RadListDataItem5)
        Me.cmbServer.Location = New System.Drawing.Point(206, 28)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbServer.Size = New System.Drawing.Size(135, 20)
        Me.cmbServer.TabIndex = 10
        '
        'radLabel3
        '
        Me.radLabel3.BackColor = System.Drawing.Color.Transparent
        Me.radLabel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLabel3.Location = New System.Drawing.Point(342, 79)
        Me.radLabel3.Name = "radLabel3"
        Me.radLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radLabel3.Size = New System.Drawing.Size(84, 18)
        Me.radLabel3.TabIndex = 8
        Me.radLabel3.Text = "نام پایگاه داده :"
        Me.radLabel3.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'radLabel5
        '
        Me.radLabel5.BackColor = System.Drawing.Color.Transparent
        Me.radLabel5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLabel5.Location = New System.Drawing.Point(342, 131)
        Me.radLabel5.Name = "radLabel5"
        Me.radLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radLabel5.Size = New System.Drawing.Size(112, 18)
        Me.radLabel5.TabIndex = 9
        Me.radLabel5.Text = "رمز عبور اس کیو ال :"
        Me.radLabel5.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'radLabel4
        '
        Me.radLabel4.BackColor = System.Drawing.Color.Transparent
        Me.radLabel4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLabel4.Location = New System.Drawing.Point(342, 106)
        Me.radLabel4.Name = "radLabel4"
        Me.radLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radLabel4.Size = New System.Drawing.Size(123, 18)
        Me.radLabel4.TabIndex = 7
        Me.radLabel4.Text = "نام کاربری اس کیو ال :"
        Me.radLabel4.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'radLabel1
        '
        Me.radLabel1.BackColor = System.Drawing.Color.Transparent
        Me.radLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLabel1.Location = New System.Drawing.Point(342, 54)
        Me.radLabel1.Name = "radLabel1"
        Me.radLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radLabel1.Size = New System.Drawing.Size(63, 18)
        Me.radLabel1.TabIndex = 5
        Me.radLabel1.Text = "نوع اتصال :"
        Me.radLabel1.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'radLabel2
        '
        Me.radLabel2.BackColor = System.Drawing.Color.Transparent
        Me.radLabel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLabel2.Location = New System.Drawing.Point(342, 29)
        Me.radLabel2.Name = "radLabel2"
        Me.radLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radLabel2.Size = New System.Drawing.Size(60, 18)
        Me.radLabel2.TabIndex = 6
        Me.radLabel2.Text = "نام سرور :"
        Me.radLabel2.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'BtnExit
        '
        Me.BtnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExit.Location = New System.Drawing.Point(12, 217)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnExit.Size = New System.Drawing.Size(91, 33)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "انصراف"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Image = My.Resources.Resources.accept
        Me.btnOk.Location = New System.Drawing.Point(395, 217)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOk.Size = New System.Drawing.Size(107, 33)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "ثبت"
        '
        'BtnTest
        '
        Me.BtnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTest.Location = New System.Drawing.Point(294, 217)
        Me.BtnTest.Name = "BtnTest"
        Me.BtnTest.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnTest.Size = New System.Drawing.Size(95, 33)
        Me.BtnTest.TabIndex = 6
        Me.BtnTest.Text = "تست اتصال"
        '
        'cmdTypeSystem
        '
        Me.cmdTypeSystem.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem6.Text = "شبکه فاضلاب"
        RadListDataItem7.Text = "شبکه آب"
        RadListDataItem8.Text = "تجهیزات"
        Me.cmdTypeSystem.Items.Add(RadListDataItem6)
        Me.cmdTypeSystem.Items.Add(RadListDataItem7)
        Me.cmdTypeSystem.Items.Add(RadListDataItem8)
        Me.cmdTypeSystem.Location = New System.Drawing.Point(206, 157)
        Me.cmdTypeSystem.Name = "cmdTypeSystem"
        Me.cmdTypeSystem.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdTypeSystem.Size = New System.Drawing.Size(135, 20)
        Me.cmdTypeSystem.TabIndex = 16
        Me.cmdTypeSystem.Text = "شبکه فاضلاب"
        '
        'RadLabel6
        '
        Me.RadLabel6.BackColor = System.Drawing.Color.Transparent
        Me.RadLabel6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel6.Location = New System.Drawing.Point(342, 157)
        Me.RadLabel6.Name = "RadLabel6"
        Me.RadLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadLabel6.Size = New System.Drawing.Size(75, 18)
        Me.RadLabel6.TabIndex = 15
        Me.RadLabel6.Text = "نوع نرم افزار :"
        Me.RadLabel6.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'FrmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 262)
        Me.Controls.Add(Me.BtnTest)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "FrmServer"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تنظیمات سرور"
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTypeSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents cmbDatabase As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents cmbType As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents cmbServer As Telerik.WinControls.UI.RadDropDownList
    Private WithEvents radLabel3 As Telerik.WinControls.UI.RadLabel
    Private WithEvents radLabel5 As Telerik.WinControls.UI.RadLabel
    Private WithEvents radLabel4 As Telerik.WinControls.UI.RadLabel
    Private WithEvents radLabel1 As Telerik.WinControls.UI.RadLabel
    Private WithEvents radLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtPassword As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtUsername As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents BtnExit As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnOk As Telerik.WinControls.UI.RadButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnTest As Telerik.WinControls.UI.RadButton
    Friend WithEvents cmdTypeSystem As Telerik.WinControls.UI.RadDropDownList
    Private WithEvents RadLabel6 As Telerik.WinControls.UI.RadLabel
End Class
