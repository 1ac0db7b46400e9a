<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGps_Config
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
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.TxtGpsPortName = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFaseleBarayeSabteMogheyat = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.TxtResolation = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCamera = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.DrpResolation = New Telerik.WinControls.UI.RadDropDownList()
        Me.DrpCamera = New Telerik.WinControls.UI.RadDropDownList()
        Me.TxtCameraPortname = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.txtUHFRfidModel = New Telerik.WinControls.UI.RadTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUHFrfidPort = New Telerik.WinControls.UI.RadTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtRfidModel = New Telerik.WinControls.UI.RadTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtRfidPort = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtGpsPortName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFaseleBarayeSabteMogheyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtResolation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpResolation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCameraPortname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.txtUHFRfidModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUHFrfidPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRfidModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRfidPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.Location = New System.Drawing.Point(188, 283)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(113, 28)
        Me.BtnSave.TabIndex = 19
        Me.BtnSave.Text = "ثبت"
        '
        'TxtGpsPortName
        '
        Me.TxtGpsPortName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtGpsPortName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGpsPortName.Location = New System.Drawing.Point(67, 60)
        Me.TxtGpsPortName.Name = "TxtGpsPortName"
        Me.TxtGpsPortName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtGpsPortName.Size = New System.Drawing.Size(92, 21)
        Me.TxtGpsPortName.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "پورت GPS :"
        '
        'TxtFaseleBarayeSabteMogheyat
        '
        Me.TxtFaseleBarayeSabteMogheyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFaseleBarayeSabteMogheyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFaseleBarayeSabteMogheyat.Location = New System.Drawing.Point(67, 92)
        Me.TxtFaseleBarayeSabteMogheyat.Name = "TxtFaseleBarayeSabteMogheyat"
        Me.TxtFaseleBarayeSabteMogheyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFaseleBarayeSabteMogheyat.Size = New System.Drawing.Size(92, 21)
        Me.TxtFaseleBarayeSabteMogheyat.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(163, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "متراژ ثبت موقعیت :"
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage1)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView1.Location = New System.Drawing.Point(12, 12)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView1.Size = New System.Drawing.Size(319, 265)
        Me.RadPageView1.TabIndex = 21
        Me.RadPageView1.Text = "RadPageView1"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.TxtFaseleBarayeSabteMogheyat)
        Me.RadPageViewPage1.Controls.Add(Me.TxtGpsPortName)
        Me.RadPageViewPage1.Controls.Add(Me.Label1)
        Me.RadPageViewPage1.Controls.Add(Me.Label2)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(34.0!, 28.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(298, 217)
        Me.RadPageViewPage1.Text = "gps"
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.RadButton1)
        Me.RadPageViewPage2.Controls.Add(Me.TxtResolation)
        Me.RadPageViewPage2.Controls.Add(Me.Label6)
        Me.RadPageViewPage2.Controls.Add(Me.TxtCamera)
        Me.RadPageViewPage2.Controls.Add(Me.Label5)
        Me.RadPageViewPage2.Controls.Add(Me.RadLabel2)
        Me.RadPageViewPage2.Controls.Add(Me.RadLabel1)
        Me.RadPageViewPage2.Controls.Add(Me.DrpResolation)
        Me.RadPageViewPage2.Controls.Add(Me.DrpCamera)
        Me.RadPageViewPage2.Controls.Add(Me.TxtCameraPortname)
        Me.RadPageViewPage2.Controls.Add(Me.Label3)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(47.0!, 28.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(298, 217)
        Me.RadPageViewPage2.Text = "دوربین"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadButton1.Location = New System.Drawing.Point(109, 181)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(92, 23)
        Me.RadButton1.TabIndex = 64
        Me.RadButton1.Text = "تست دوربین"
        '
        'TxtResolation
        '
        Me.TxtResolation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtResolation.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtResolation.Location = New System.Drawing.Point(51, 75)
        Me.TxtResolation.Modified = True
        Me.TxtResolation.Name = "TxtResolation"
        Me.TxtResolation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtResolation.Size = New System.Drawing.Size(150, 21)
        Me.TxtResolation.TabIndex = 22
        Me.TxtResolation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(205, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "ریزولیشن :"
        '
        'TxtCamera
        '
        Me.TxtCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCamera.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCamera.Location = New System.Drawing.Point(51, 48)
        Me.TxtCamera.Name = "TxtCamera"
        Me.TxtCamera.ReadOnly = True
        Me.TxtCamera.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCamera.Size = New System.Drawing.Size(150, 21)
        Me.TxtCamera.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(205, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "دوربین :"
        '
        'RadLabel2
        '
        Me.RadLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel2.Location = New System.Drawing.Point(203, 156)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadLabel2.Size = New System.Drawing.Size(65, 21)
        Me.RadLabel2.TabIndex = 63
        Me.RadLabel2.Text = "ریزولیشن :"
        Me.RadLabel2.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'RadLabel1
        '
        Me.RadLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel1.Location = New System.Drawing.Point(203, 129)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadLabel1.Size = New System.Drawing.Size(50, 21)
        Me.RadLabel1.TabIndex = 62
        Me.RadLabel1.Text = "دوربین :"
        Me.RadLabel1.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'DrpResolation
        '
        Me.DrpResolation.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpResolation.Location = New System.Drawing.Point(23, 155)
        Me.DrpResolation.Name = "DrpResolation"
        Me.DrpResolation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpResolation.Size = New System.Drawing.Size(178, 20)
        Me.DrpResolation.TabIndex = 61
        '
        'DrpCamera
        '
        Me.DrpCamera.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpCamera.Location = New System.Drawing.Point(23, 128)
        Me.DrpCamera.Name = "DrpCamera"
        Me.DrpCamera.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpCamera.Size = New System.Drawing.Size(178, 20)
        Me.DrpCamera.TabIndex = 60
        '
        'TxtCameraPortname
        '
        Me.TxtCameraPortname.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCameraPortname.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCameraPortname.Location = New System.Drawing.Point(109, 21)
        Me.TxtCameraPortname.Name = "TxtCameraPortname"
        Me.TxtCameraPortname.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCameraPortname.Size = New System.Drawing.Size(92, 21)
        Me.TxtCameraPortname.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(205, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(82, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "پورت دوربین :"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.txtUHFRfidModel)
        Me.RadPageViewPage3.Controls.Add(Me.Label8)
        Me.RadPageViewPage3.Controls.Add(Me.txtUHFrfidPort)
        Me.RadPageViewPage3.Controls.Add(Me.Label9)
        Me.RadPageViewPage3.Controls.Add(Me.TxtRfidModel)
        Me.RadPageViewPage3.Controls.Add(Me.Label7)
        Me.RadPageViewPage3.Controls.Add(Me.TxtRfidPort)
        Me.RadPageViewPage3.Controls.Add(Me.Label4)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(36.0!, 28.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(298, 217)
        Me.RadPageViewPage3.Text = "Rfid"
        '
        'txtUHFRfidModel
        '
        Me.txtUHFRfidModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUHFRfidModel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUHFRfidModel.Location = New System.Drawing.Point(77, 135)
        Me.txtUHFRfidModel.Name = "txtUHFRfidModel"
        Me.txtUHFRfidModel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUHFRfidModel.Size = New System.Drawing.Size(92, 21)
        Me.txtUHFRfidModel.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(173, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(81, 16)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "مدل rfid برد :"
        '
        'txtUHFrfidPort
        '
        Me.txtUHFrfidPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUHFrfidPort.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUHFrfidPort.Location = New System.Drawing.Point(77, 108)
        Me.txtUHFrfidPort.Name = "txtUHFrfidPort"
        Me.txtUHFrfidPort.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUHFrfidPort.Size = New System.Drawing.Size(92, 21)
        Me.txtUHFrfidPort.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(173, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "پورت rfid برد :"
        '
        'TxtRfidModel
        '
        Me.TxtRfidModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRfidModel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfidModel.Location = New System.Drawing.Point(77, 81)
        Me.TxtRfidModel.Name = "TxtRfidModel"
        Me.TxtRfidModel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtRfidModel.Size = New System.Drawing.Size(92, 21)
        Me.TxtRfidModel.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(173, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(62, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "مدل rfid :"
        '
        'TxtRfidPort
        '
        Me.TxtRfidPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRfidPort.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfidPort.Location = New System.Drawing.Point(77, 54)
        Me.TxtRfidPort.Name = "TxtRfidPort"
        Me.TxtRfidPort.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtRfidPort.Size = New System.Drawing.Size(92, 21)
        Me.TxtRfidPort.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(173, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "پورت rfid :"
        '
        'FrmGps_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 323)
        Me.Controls.Add(Me.RadPageView1)
        Me.Controls.Add(Me.BtnSave)
        Me.Name = "FrmGps_Config"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تنظیمات"
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtGpsPortName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFaseleBarayeSabteMogheyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.RadPageViewPage1.PerformLayout()
        Me.RadPageViewPage2.ResumeLayout(False)
        Me.RadPageViewPage2.PerformLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtResolation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpResolation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCameraPortname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage3.ResumeLayout(False)
        Me.RadPageViewPage3.PerformLayout()
        CType(Me.txtUHFRfidModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUHFrfidPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRfidModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRfidPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtGpsPortName As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFaseleBarayeSabteMogheyat As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents TxtCameraPortname As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents TxtRfidPort As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DrpResolation As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents DrpCamera As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TxtResolation As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCamera As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents TxtRfidModel As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtUHFRfidModel As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUHFrfidPort As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
