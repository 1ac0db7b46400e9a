Partial Class FrmBazres
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBazres))
        Me.RadRibbonFormBehavior2 = New Telerik.WinControls.UI.RadRibbonFormBehavior()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Office2007SilverTheme()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RibbonTab1 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup2 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement22 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement17 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement32 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup6 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement6 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement43 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement47 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement49 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement4 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement13 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement18 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement19 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement28 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement16 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement41 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup12 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement21 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup10 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement23 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup11 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement24 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement25 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement26 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement35 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup13 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement27 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RibbonTab2 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup3 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement5 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement14 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement15 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement38 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement40 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement33 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup9 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement9 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement10 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement46 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement48 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup1 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement2 = New Telerik.WinControls.UI.RadButtonElement()
        Me.InfoPipe = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement3 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement7 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement30 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement34 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement36 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement37 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement39 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement42 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement44 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement45 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement52 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement53 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement54 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RibbonTab3 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup5 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement8 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement31 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RibbonTab4 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup15 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement50 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement51 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadMenuItem1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem3 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem5 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup7 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement11 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup8 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement12 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonFormBehavior1 = New Telerik.WinControls.UI.RadRibbonFormBehavior()
        Me.RadRibbonFormBehavior3 = New Telerik.WinControls.UI.RadRibbonFormBehavior()
        Me.Windows7Theme2 = New Telerik.WinControls.Themes.Office2007SilverTheme()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.RadLabelElement2 = New Telerik.WinControls.UI.RadLabelElement()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Result = New System.Windows.Forms.TextBox()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.PicRegister = New System.Windows.Forms.PictureBox()
        Me.Txt1 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.RadRibbonBarGroup14 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement20 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement29 = New Telerik.WinControls.UI.RadButtonElement()
        Me.Button11 = New System.Windows.Forms.Button()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadRibbonFormBehavior2
        '
        Me.RadRibbonFormBehavior2.Form = Me
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.RibbonTab1, Me.RibbonTab2, Me.RibbonTab3, Me.RibbonTab4})
        Me.RadRibbonBar1.EnableTabScrollingOnMouseWheel = True
        Me.RadRibbonBar1.ExitButton.Text = "Exit"
        Me.RadRibbonBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.OptionsButton.Text = "Options"
        Me.RadRibbonBar1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadRibbonBar1.Size = New System.Drawing.Size(1256, 175)
        Me.RadRibbonBar1.StartButtonImage = My.Resources.Resources.msn__Copy___2_
        Me.RadRibbonBar1.StartMenuItems.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem1, Me.RadMenuItem3, Me.RadMenuItem4, Me.RadMenuItem5})
        Me.RadRibbonBar1.StartMenuWidth = 150
        Me.RadRibbonBar1.TabIndex = 2
        Me.RadRibbonBar1.Text = "نرم افزار بهره برداری ویستا"
        Me.RadRibbonBar1.ThemeName = "Windows7"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.AccessibleDescription = "اطلاعات پایه"
        Me.RibbonTab1.AccessibleName = "اطلاعات پایه"
        Me.RibbonTab1.AutoEllipsis = False
        Me.RibbonTab1.AutoToolTip = True
        Me.RibbonTab1.IsSelected = False
        Me.RibbonTab1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup2, Me.RadRibbonBarGroup6, Me.RadRibbonBarGroup4, Me.RadRibbonBarGroup12, Me.RadRibbonBarGroup10, Me.RadRibbonBarGroup11, Me.RadRibbonBarGroup13})
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "مدیر ارشد"
        Me.RibbonTab1.ToolTipText = "مدیر ارشد"
        '
        'RadRibbonBarGroup2
        '
        Me.RadRibbonBarGroup2.AccessibleDescription = "اطلاعات پایه"
        Me.RadRibbonBarGroup2.AccessibleName = "اطلاعات پایه"
        Me.RadRibbonBarGroup2.AutoSize = True
        Me.RadRibbonBarGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement22, Me.RadButtonElement1, Me.RadButtonElement17, Me.RadButtonElement32})
        Me.RadRibbonBarGroup2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadRibbonBarGroup2.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup2.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup2.Name = "RadRibbonBarGroup2"
        Me.RadRibbonBarGroup2.Text = "فعالیت ها"
        '
        'RadButtonElement22
        '
        Me.RadButtonElement22.AutoToolTip = True
        Me.RadButtonElement22.Image = My.Resources.Resources.فعالیت_ها
        Me.RadButtonElement22.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement22.Name = "RadButtonElement22"
        Me.RadButtonElement22.Text = "تعریف فعالیت"
        Me.RadButtonElement22.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement22.ToolTipText = "تعریف فعالیت"
        '
        'RadButtonElement1
        '
        Me.RadButtonElement1.AccessibleDescription = "مناطق"
        Me.RadButtonElement1.AccessibleName = "مناطق"
        Me.RadButtonElement1.AutoToolTip = True
        Me.RadButtonElement1.Image = My.Resources.Resources.فرم_ساز
        Me.RadButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement1.Name = "RadButtonElement1"
        Me.RadButtonElement1.Text = "ساخت فرم"
        Me.RadButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement1.ToolTipText = "ساخت فرم"
        '
        'RadButtonElement17
        '
        Me.RadButtonElement17.AutoToolTip = True
        Me.RadButtonElement17.Image = My.Resources.Resources.کد_مانع
        Me.RadButtonElement17.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement17.Name = "RadButtonElement17"
        Me.RadButtonElement17.Text = "تعریف کد مانع"
        Me.RadButtonElement17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement17.ToolTipText = "تعریف کد مانع"
        '
        'RadButtonElement32
        '
        Me.RadButtonElement32.AutoToolTip = True
        Me.RadButtonElement32.Image = My.Resources.Resources.Deviant_folder__Copy_
        Me.RadButtonElement32.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement32.Name = "RadButtonElement32"
        Me.RadButtonElement32.Text = "عملیات بر روی لوله"
        Me.RadButtonElement32.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement32.ToolTipText = "عملیات بر روی لوله"
        Me.RadButtonElement32.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadRibbonBarGroup6
        '
        Me.RadRibbonBarGroup6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement6, Me.RadButtonElement43, Me.RadButtonElement47, Me.RadButtonElement49})
        Me.RadRibbonBarGroup6.Name = "RadRibbonBarGroup6"
        Me.RadRibbonBarGroup6.Text = "ابزار مدیر"
        '
        'RadButtonElement6
        '
        Me.RadButtonElement6.AutoToolTip = True
        Me.RadButtonElement6.Image = My.Resources.Resources.مشاهده_دستورات
        Me.RadButtonElement6.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement6.Name = "RadButtonElement6"
        Me.RadButtonElement6.Text = "مشاهده دستورات"
        Me.RadButtonElement6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement6.ToolTipText = "مشاهده دستورات"
        '
        'RadButtonElement43
        '
        Me.RadButtonElement43.Image = My.Resources.Resources._153_48
        Me.RadButtonElement43.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement43.Name = "RadButtonElement43"
        Me.RadButtonElement43.Text = "تعریف تعهد شرکت"
        Me.RadButtonElement43.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement47
        '
        Me.RadButtonElement47.Image = My.Resources.Resources.Tango_view_refresh_red
        Me.RadButtonElement47.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement47.Name = "RadButtonElement47"
        Me.RadButtonElement47.Text = "به روزرسانی کد"
        Me.RadButtonElement47.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement49
        '
        Me.RadButtonElement49.Image = My.Resources.Resources.com_ivanvolosyuk_sharetobrowser_7
        Me.RadButtonElement49.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement49.Name = "RadButtonElement49"
        Me.RadButtonElement49.Text = "تعریف تگ"
        Me.RadButtonElement49.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement4, Me.RadButtonElement13, Me.RadButtonElement18, Me.RadButtonElement19, Me.RadButtonElement28, Me.RadButtonElement16, Me.RadButtonElement41})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        Me.RadRibbonBarGroup4.Text = "اطلاعات پایه"
        '
        'RadButtonElement4
        '
        Me.RadButtonElement4.AutoToolTip = True
        Me.RadButtonElement4.FlipText = False
        Me.RadButtonElement4.Image = My.Resources.Resources.Connected
        Me.RadButtonElement4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement4.Name = "RadButtonElement4"
        Me.RadButtonElement4.StretchHorizontally = True
        Me.RadButtonElement4.Text = "مناطق"
        Me.RadButtonElement4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement4.ToolTipText = "مناطق"
        '
        'RadButtonElement13
        '
        Me.RadButtonElement13.AutoToolTip = True
        Me.RadButtonElement13.Image = My.Resources.Resources.Download44
        Me.RadButtonElement13.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement13.Name = "RadButtonElement13"
        Me.RadButtonElement13.Text = "نواحی"
        Me.RadButtonElement13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement13.ToolTipText = "نواحی"
        '
        'RadButtonElement18
        '
        Me.RadButtonElement18.AccessibleDescription = "تعریف پیمانکاران"
        Me.RadButtonElement18.AccessibleName = "تعریف پیمانکاران"
        Me.RadButtonElement18.AutoToolTip = True
        Me.RadButtonElement18.Image = My.Resources.Resources.peymankar
        Me.RadButtonElement18.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement18.Name = "RadButtonElement18"
        Me.RadButtonElement18.Text = "تعریف  شرکت ها"
        Me.RadButtonElement18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement18.ToolTipText = "تعریف  شرکت ها"
        '
        'RadButtonElement19
        '
        Me.RadButtonElement19.AutoToolTip = True
        Me.RadButtonElement19.Image = My.Resources.Resources.karmand
        Me.RadButtonElement19.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement19.Name = "RadButtonElement19"
        Me.RadButtonElement19.Text = "تعریف کارمندان"
        Me.RadButtonElement19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement19.ToolTipText = "تعریف کارمندان"
        '
        'RadButtonElement28
        '
        Me.RadButtonElement28.AccessibleDescription = "تعریف نقش"
        Me.RadButtonElement28.AccessibleName = "تعریف نقش"
        Me.RadButtonElement28.AutoToolTip = True
        Me.RadButtonElement28.Image = My.Resources.Resources.Config_Tools__Copy_
        Me.RadButtonElement28.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement28.Name = "RadButtonElement28"
        Me.RadButtonElement28.Text = "نقش و دسترسی"
        Me.RadButtonElement28.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement28.ToolTipText = "نقش و دسترسی"
        '
        'RadButtonElement16
        '
        Me.RadButtonElement16.AccessibleDescription = "مدیریت تبلت ها"
        Me.RadButtonElement16.AccessibleName = "مدیریت تبلت ها"
        Me.RadButtonElement16.AutoToolTip = True
        Me.RadButtonElement16.Image = My.Resources.Resources.kx2_tablet_cool
        Me.RadButtonElement16.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement16.Name = "RadButtonElement16"
        Me.RadButtonElement16.Text = "تعریف تبلت ها"
        Me.RadButtonElement16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement16.TextWrap = True
        Me.RadButtonElement16.ToolTipText = "تعریف تبلت ها"
        '
        'RadButtonElement41
        '
        Me.RadButtonElement41.Image = My.Resources.Resources.network_wireless__Copy_
        Me.RadButtonElement41.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement41.Name = "RadButtonElement41"
        Me.RadButtonElement41.Text = "تعریف FlowMeter"
        Me.RadButtonElement41.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement41.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadRibbonBarGroup12
        '
        Me.RadRibbonBarGroup12.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement21})
        Me.RadRibbonBarGroup12.Name = "RadRibbonBarGroup12"
        Me.RadRibbonBarGroup12.Text = "شناسنامه"
        '
        'RadButtonElement21
        '
        Me.RadButtonElement21.AutoToolTip = True
        Me.RadButtonElement21.Image = My.Resources.Resources.بروز_رسانی
        Me.RadButtonElement21.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement21.Name = "RadButtonElement21"
        Me.RadButtonElement21.Text = "به روز ر سانی شناسنامه"
        Me.RadButtonElement21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement21.ToolTipText = "به روز ر سانی شناسنامه"
        '
        'RadRibbonBarGroup10
        '
        Me.RadRibbonBarGroup10.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement23})
        Me.RadRibbonBarGroup10.Name = "RadRibbonBarGroup10"
        Me.RadRibbonBarGroup10.Text = "بارگزاری فایل"
        '
        'RadButtonElement23
        '
        Me.RadButtonElement23.AutoToolTip = True
        Me.RadButtonElement23.Image = My.Resources.Resources.excel_1
        Me.RadButtonElement23.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement23.Name = "RadButtonElement23"
        Me.RadButtonElement23.Text = "بارگزاری فایل اکسل"
        Me.RadButtonElement23.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement23.ToolTipText = "بارگزاری فایل اکسل"
        '
        'RadRibbonBarGroup11
        '
        Me.RadRibbonBarGroup11.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement24, Me.RadButtonElement25, Me.RadButtonElement26, Me.RadButtonElement35})
        Me.RadRibbonBarGroup11.Name = "RadRibbonBarGroup11"
        Me.RadRibbonBarGroup11.Text = "تنظیمات پورت های مربوطه"
        '
        'RadButtonElement24
        '
        Me.RadButtonElement24.AutoToolTip = True
        Me.RadButtonElement24.Image = My.Resources.Resources.Browser
        Me.RadButtonElement24.Name = "RadButtonElement24"
        Me.RadButtonElement24.Text = "تنظیمات GPS"
        Me.RadButtonElement24.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement24.ToolTipText = "تنظیمات GPS"
        '
        'RadButtonElement25
        '
        Me.RadButtonElement25.AccessibleDescription = "RadButtonElement25"
        Me.RadButtonElement25.AccessibleName = "RadButtonElement25"
        Me.RadButtonElement25.AutoToolTip = True
        Me.RadButtonElement25.Image = My.Resources.Resources.Circle_wifi_icon_48
        Me.RadButtonElement25.ImageAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElement25.Name = "RadButtonElement25"
        Me.RadButtonElement25.Text = "تنظیمات RFID"
        Me.RadButtonElement25.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement25.ToolTipText = "تنظیمات RFID"
        '
        'RadButtonElement26
        '
        Me.RadButtonElement26.AccessibleDescription = "RadButtonElement26"
        Me.RadButtonElement26.AccessibleName = "RadButtonElement26"
        Me.RadButtonElement26.AutoToolTip = True
        Me.RadButtonElement26.Image = My.Resources.Resources.عکس_1
        Me.RadButtonElement26.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement26.Name = "RadButtonElement26"
        Me.RadButtonElement26.Text = "تنظیمات دوربین"
        Me.RadButtonElement26.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement26.ToolTipText = "تنظیمات دوربین"
        '
        'RadButtonElement35
        '
        Me.RadButtonElement35.AutoToolTip = True
        Me.RadButtonElement35.Name = "RadButtonElement35"
        Me.RadButtonElement35.Text = "تنظیم مسیر اطلاعات"
        Me.RadButtonElement35.ToolTipText = "تنظیم مسیر اطلاعات"
        '
        'RadRibbonBarGroup13
        '
        Me.RadRibbonBarGroup13.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement27})
        Me.RadRibbonBarGroup13.Name = "RadRibbonBarGroup13"
        Me.RadRibbonBarGroup13.Text = "یکسان سازی اطلاعات"
        Me.RadRibbonBarGroup13.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'RadButtonElement27
        '
        Me.RadButtonElement27.AccessibleDescription = "RadButtonElement27"
        Me.RadButtonElement27.AccessibleName = "RadButtonElement27"
        Me.RadButtonElement27.Image = My.Resources.Resources.sync_5
        Me.RadButtonElement27.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement27.Name = "RadButtonElement27"
        Me.RadButtonElement27.Text = "یکسان سازی"
        Me.RadButtonElement27.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RibbonTab2
        '
        Me.RibbonTab2.AccessibleDescription = "شرکت ها پیمانکاران"
        Me.RibbonTab2.AccessibleName = "شرکت ها پیمانکاران"
        Me.RibbonTab2.AutoEllipsis = False
        Me.RibbonTab2.IsSelected = True
        Me.RibbonTab2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup3, Me.RadRibbonBarGroup9, Me.RadRibbonBarGroup1})
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Text = "ناظر"
        '
        'RadRibbonBarGroup3
        '
        Me.RadRibbonBarGroup3.AccessibleDescription = "شرکت ها و پیمانکاران"
        Me.RadRibbonBarGroup3.AccessibleName = "شرکت ها و پیمانکاران"
        Me.RadRibbonBarGroup3.AutoSize = True
        Me.RadRibbonBarGroup3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RadRibbonBarGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement5, Me.RadButtonElement14, Me.RadButtonElement15, Me.RadButtonElement38, Me.RadButtonElement40, Me.RadButtonElement33})
        Me.RadRibbonBarGroup3.Margin = New System.Windows.Forms.Padding(0)
        Me.RadRibbonBarGroup3.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup3.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup3.Name = "RadRibbonBarGroup3"
        Me.RadRibbonBarGroup3.Text = "ابلاغ دستور"
        '
        'RadButtonElement5
        '
        Me.RadButtonElement5.AccessibleDescription = "شرکت ها و پیمانکاران"
        Me.RadButtonElement5.AccessibleName = "شرکت ها و پیمانکاران"
        Me.RadButtonElement5.Image = My.Resources.Resources.کار_روزانه_1
        Me.RadButtonElement5.Name = "RadButtonElement5"
        Me.RadButtonElement5.Text = "کار امروز"
        Me.RadButtonElement5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement14
        '
        Me.RadButtonElement14.Image = My.Resources.Resources.dd_1
        Me.RadButtonElement14.Name = "RadButtonElement14"
        Me.RadButtonElement14.Text = "دستور کلی"
        Me.RadButtonElement14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement15
        '
        Me.RadButtonElement15.Image = My.Resources.Resources.kare_zarori_1
        Me.RadButtonElement15.Name = "RadButtonElement15"
        Me.RadButtonElement15.Text = "دستور ویژه"
        Me.RadButtonElement15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement38
        '
        Me.RadButtonElement38.Image = CType(resources.GetObject("RadButtonElement38.Image"), System.Drawing.Image)
        Me.RadButtonElement38.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement38.Name = "RadButtonElement38"
        Me.RadButtonElement38.Text = "صدور دستور کار آتی"
        Me.RadButtonElement38.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement40
        '
        Me.RadButtonElement40.AutoToolTip = True
        Me.RadButtonElement40.Image = My.Resources.Resources.Symbol_Refresh__Copy_
        Me.RadButtonElement40.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement40.Name = "RadButtonElement40"
        Me.RadButtonElement40.Text = "صدور دستور کار از نقشه"
        Me.RadButtonElement40.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement40.ToolTipText = "صدور دستور کار از نقشه"
        '
        'RadButtonElement33
        '
        Me.RadButtonElement33.AutoSize = False
        Me.RadButtonElement33.Bounds = New System.Drawing.Rectangle(0, 0, 83, 79)
        Me.RadButtonElement33.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RadButtonElement33.Image = My.Resources.Resources.paper_content_pencil_48
        Me.RadButtonElement33.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement33.Name = "RadButtonElement33"
        Me.RadButtonElement33.Text = "ثبت عملیات لوله"
        Me.RadButtonElement33.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement33.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadRibbonBarGroup9
        '
        Me.RadRibbonBarGroup9.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement9, Me.RadButtonElement10, Me.RadButtonElement46, Me.RadButtonElement48})
        Me.RadRibbonBarGroup9.Name = "RadRibbonBarGroup9"
        Me.RadRibbonBarGroup9.Text = "صورت وضعیت"
        '
        'RadButtonElement9
        '
        Me.RadButtonElement9.AccessibleDescription = "مشاهده صورت وضعیت"
        Me.RadButtonElement9.AccessibleName = "مشاهده صورت وضعیت"
        Me.RadButtonElement9.Image = My.Resources.Resources.sourat_vaziyat_1
        Me.RadButtonElement9.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement9.Name = "RadButtonElement9"
        Me.RadButtonElement9.Text = "بررسی صورت وضعیت"
        Me.RadButtonElement9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement10
        '
        Me.RadButtonElement10.Image = My.Resources.Resources.bazdid_meydani_1
        Me.RadButtonElement10.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement10.Name = "RadButtonElement10"
        Me.RadButtonElement10.Text = "کنترل میدانی صورت وضعیت"
        Me.RadButtonElement10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement46
        '
        Me.RadButtonElement46.Image = My.Resources.Resources.sync_5
        Me.RadButtonElement46.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement46.Name = "RadButtonElement46"
        Me.RadButtonElement46.Text = "یکسان سازی اطلاعات"
        Me.RadButtonElement46.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement48
        '
        Me.RadButtonElement48.Image = My.Resources.Resources.Browser
        Me.RadButtonElement48.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement48.Name = "RadButtonElement48"
        Me.RadButtonElement48.Text = "گزارش پراکندگی_زمان"
        Me.RadButtonElement48.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup1
        '
        Me.RadRibbonBarGroup1.AccessibleDescription = "گزارش ها"
        Me.RadRibbonBarGroup1.AccessibleName = "گزارش ها"
        Me.RadRibbonBarGroup1.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.RadRibbonBarGroup1.AutoSize = True
        Me.RadRibbonBarGroup1.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.RadRibbonBarGroup1.FlipText = False
        Me.RadRibbonBarGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement2, Me.InfoPipe, Me.RadButtonElement3, Me.RadButtonElement7, Me.RadButtonElement30, Me.RadButtonElement34, Me.RadButtonElement36, Me.RadButtonElement37, Me.RadButtonElement39, Me.RadButtonElement42, Me.RadButtonElement44, Me.RadButtonElement45, Me.RadButtonElement52, Me.RadButtonElement53, Me.RadButtonElement54})
        Me.RadRibbonBarGroup1.Name = "RadRibbonBarGroup1"
        Me.RadRibbonBarGroup1.ShouldPaint = False
        Me.RadRibbonBarGroup1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RadRibbonBarGroup1.StretchHorizontally = True
        Me.RadRibbonBarGroup1.Text = "گزارشات"
        Me.RadRibbonBarGroup1.TextOrientation = System.Windows.Forms.Orientation.Horizontal
        '
        'RadButtonElement2
        '
        Me.RadButtonElement2.AccessibleDescription = "گزارش 1"
        Me.RadButtonElement2.AccessibleName = "گزارش 1"
        Me.RadButtonElement2.AutoToolTip = True
        Me.RadButtonElement2.Image = My.Resources.Resources.Calendar_1
        Me.RadButtonElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement2.Name = "RadButtonElement2"
        Me.RadButtonElement2.Text = "تاریخجه شیر"
        Me.RadButtonElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement2.ToolTipText = "تاریخجه شیر"
        '
        'InfoPipe
        '
        Me.InfoPipe.AccessibleDescription = "شناسنامه لوله"
        Me.InfoPipe.AccessibleName = "شناسنامه لوله"
        Me.InfoPipe.AutoToolTip = True
        Me.InfoPipe.Image = My.Resources.Resources.Network_Folder__Copy_
        Me.InfoPipe.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.InfoPipe.Name = "InfoPipe"
        Me.InfoPipe.Text = "تاریخچه لوله"
        Me.InfoPipe.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.InfoPipe.ToolTipText = "تاریخچه لوله"
        Me.InfoPipe.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadButtonElement3
        '
        Me.RadButtonElement3.AccessibleDescription = "گزارش 2"
        Me.RadButtonElement3.AccessibleName = "گزارش 2"
        Me.RadButtonElement3.AutoToolTip = True
        Me.RadButtonElement3.Image = My.Resources.Resources.گزارش_ورود_و_خروج_نرم_افزارlogin_1
        Me.RadButtonElement3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement3.Name = "RadButtonElement3"
        Me.RadButtonElement3.Text = "گزارش عملیات"
        Me.RadButtonElement3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement3.ToolTipText = "گزارش عملیات"
        '
        'RadButtonElement7
        '
        Me.RadButtonElement7.AutoToolTip = True
        Me.RadButtonElement7.DisplayStyle = Telerik.WinControls.DisplayStyle.ImageAndText
        Me.RadButtonElement7.Image = My.Resources.Resources.جستجو_با_نقشه_1
        Me.RadButtonElement7.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement7.Name = "RadButtonElement7"
        Me.RadButtonElement7.Text = "نقشه پراکندگی"
        Me.RadButtonElement7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement7.ToolTipText = "نقشه پراکندگی"
        '
        'RadButtonElement30
        '
        Me.RadButtonElement30.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement30.AutoToolTip = True
        Me.RadButtonElement30.Image = CType(resources.GetObject("RadButtonElement30.Image"), System.Drawing.Image)
        Me.RadButtonElement30.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement30.Name = "RadButtonElement30"
        Me.RadButtonElement30.Text = "نقشه رتبه لوله ها"
        Me.RadButtonElement30.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement30.ToolTipText = "نقشه رتبه لوله ها"
        Me.RadButtonElement30.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadButtonElement34
        '
        Me.RadButtonElement34.AutoToolTip = True
        Me.RadButtonElement34.Image = CType(resources.GetObject("RadButtonElement34.Image"), System.Drawing.Image)
        Me.RadButtonElement34.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement34.Name = "RadButtonElement34"
        Me.RadButtonElement34.Text = "نقشه وضعیت لوله"
        Me.RadButtonElement34.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement34.ToolTipText = "نقشه وضعیت لوله"
        Me.RadButtonElement34.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadButtonElement36
        '
        Me.RadButtonElement36.AutoToolTip = True
        Me.RadButtonElement36.Image = CType(resources.GetObject("RadButtonElement36.Image"), System.Drawing.Image)
        Me.RadButtonElement36.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement36.Name = "RadButtonElement36"
        Me.RadButtonElement36.Text = "گزارش پراکندگی"
        Me.RadButtonElement36.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement36.ToolTipText = "گزارش پراکندگی"
        '
        'RadButtonElement37
        '
        Me.RadButtonElement37.AccessibleDescription = "گزارش وضعیت فعالیت ها"
        Me.RadButtonElement37.AccessibleName = "گزارش وضعیت فعالیت ها"
        Me.RadButtonElement37.AutoToolTip = True
        Me.RadButtonElement37.Image = CType(resources.GetObject("RadButtonElement37.Image"), System.Drawing.Image)
        Me.RadButtonElement37.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement37.Name = "RadButtonElement37"
        Me.RadButtonElement37.Text = "فعالیت انجام نشده"
        Me.RadButtonElement37.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement37.ToolTipText = "فعالیت انجام نشده"
        '
        'RadButtonElement39
        '
        Me.RadButtonElement39.AutoToolTip = True
        Me.RadButtonElement39.Image = CType(resources.GetObject("RadButtonElement39.Image"), System.Drawing.Image)
        Me.RadButtonElement39.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement39.Name = "RadButtonElement39"
        Me.RadButtonElement39.Text = "گزارش کدهای مانع"
        Me.RadButtonElement39.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement39.ToolTipText = "گزارش کدهای مانع"
        '
        'RadButtonElement42
        '
        Me.RadButtonElement42.AutoToolTip = True
        Me.RadButtonElement42.Image = My.Resources.Resources.Web_page__Copy_
        Me.RadButtonElement42.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement42.Name = "RadButtonElement42"
        Me.RadButtonElement42.Text = "نمایش FlowMeter"
        Me.RadButtonElement42.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement42.ToolTipText = "نمایش FlowMeter"
        Me.RadButtonElement42.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadButtonElement44
        '
        Me.RadButtonElement44.Image = My.Resources.Resources.a3536f9a27a7f33a7ef71ab89a46c392
        Me.RadButtonElement44.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement44.Name = "RadButtonElement44"
        Me.RadButtonElement44.Text = "گزارش تعهد"
        Me.RadButtonElement44.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement44.ToolTipText = "گزارش تعهد"
        '
        'RadButtonElement45
        '
        Me.RadButtonElement45.Image = My.Resources.Resources.kx2_tablet_cool
        Me.RadButtonElement45.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement45.Name = "RadButtonElement45"
        Me.RadButtonElement45.Text = "نصب تگ"
        Me.RadButtonElement45.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement45.ToolTipText = "نصب تگ"
        '
        'RadButtonElement52
        '
        Me.RadButtonElement52.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement52.Image = My.Resources.Resources.profile_photo_informationzone_48x48
        Me.RadButtonElement52.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement52.Name = "RadButtonElement52"
        Me.RadButtonElement52.Text = "آخرین وضعیت"
        Me.RadButtonElement52.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement52.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement53
        '
        Me.RadButtonElement53.Image = My.Resources.Resources.solar_panel_64
        Me.RadButtonElement53.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement53.Name = "RadButtonElement53"
        Me.RadButtonElement53.Text = "ارزیابی منهول"
        Me.RadButtonElement53.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement54
        '
        Me.RadButtonElement54.Image = My.Resources.Resources.icon1
        Me.RadButtonElement54.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement54.Name = "RadButtonElement54"
        Me.RadButtonElement54.Text = "گزارش آماری"
        Me.RadButtonElement54.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement54.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RibbonTab3
        '
        Me.RibbonTab3.AccessibleDescription = "فعالیت ها"
        Me.RibbonTab3.AccessibleName = "فعالیت ها"
        Me.RibbonTab3.AutoEllipsis = False
        Me.RibbonTab3.AutoSize = True
        Me.RibbonTab3.IsSelected = False
        Me.RibbonTab3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup5})
        Me.RibbonTab3.Name = "RibbonTab3"
        Me.RibbonTab3.Text = "مجری"
        '
        'RadRibbonBarGroup5
        '
        Me.RadRibbonBarGroup5.AccessibleDescription = "فعالیت ها"
        Me.RadRibbonBarGroup5.AccessibleName = "فعالیت ها"
        Me.RadRibbonBarGroup5.AutoSize = False
        Me.RadRibbonBarGroup5.Bounds = New System.Drawing.Rectangle(0, 0, 165, 100)
        Me.RadRibbonBarGroup5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement8, Me.RadButtonElement31})
        Me.RadRibbonBarGroup5.Margin = New System.Windows.Forms.Padding(0)
        Me.RadRibbonBarGroup5.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup5.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup5.Name = "RadRibbonBarGroup5"
        Me.RadRibbonBarGroup5.Text = "بازدید ها"
        '
        'RadButtonElement8
        '
        Me.RadButtonElement8.AccessibleDescription = "فعالیت ها"
        Me.RadButtonElement8.AccessibleName = "فعالیت ها"
        Me.RadButtonElement8.Image = My.Resources.Resources.sathe_ejrayi_1
        Me.RadButtonElement8.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement8.Name = "RadButtonElement8"
        Me.RadButtonElement8.Text = "ورود اطلاعات"
        Me.RadButtonElement8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement31
        '
        Me.RadButtonElement31.Image = My.Resources.Resources.maps_icon
        Me.RadButtonElement31.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement31.Name = "RadButtonElement31"
        Me.RadButtonElement31.Text = "ورود درجه لوله ها"
        Me.RadButtonElement31.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElement31.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RibbonTab4
        '
        Me.RibbonTab4.IsSelected = False
        Me.RibbonTab4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup15})
        Me.RibbonTab4.Name = "RibbonTab4"
        Me.RibbonTab4.Text = "گزارشات"
        '
        'RadRibbonBarGroup15
        '
        Me.RadRibbonBarGroup15.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement50, Me.RadButtonElement51})
        Me.RadRibbonBarGroup15.Name = "RadRibbonBarGroup15"
        Me.RadRibbonBarGroup15.Text = "گزارشها"
        '
        'RadButtonElement50
        '
        Me.RadButtonElement50.Name = "RadButtonElement50"
        Me.RadButtonElement50.Text = "چاپ گزارش کار"
        '
        'RadButtonElement51
        '
        Me.RadButtonElement51.Name = "RadButtonElement51"
        Me.RadButtonElement51.Text = "چاپ دستور کار"
        '
        'RadMenuItem1
        '
        Me.RadMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadMenuItem1.Name = "RadMenuItem1"
        Me.RadMenuItem1.Text = "تغییر کلمه عبور"
        '
        'RadMenuItem3
        '
        Me.RadMenuItem3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadMenuItem3.Name = "RadMenuItem3"
        Me.RadMenuItem3.Text = "سوئیچ بین مناطق"
        '
        'RadMenuItem4
        '
        Me.RadMenuItem4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadMenuItem4.Name = "RadMenuItem4"
        Me.RadMenuItem4.Text = "لاک صفحه نمایش"
        '
        'RadMenuItem5
        '
        Me.RadMenuItem5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadMenuItem5.Name = "RadMenuItem5"
        Me.RadMenuItem5.Text = "خروج"
        '
        'RadRibbonBarGroup7
        '
        Me.RadRibbonBarGroup7.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement11})
        Me.RadRibbonBarGroup7.Margin = New System.Windows.Forms.Padding(0)
        Me.RadRibbonBarGroup7.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup7.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup7.Name = "RadRibbonBarGroup7"
        Me.RadRibbonBarGroup7.Text = "شناسنامه ها"
        '
        'RadButtonElement11
        '
        Me.RadButtonElement11.AccessibleDescription = "به روز رسانی شناسنامه ها"
        Me.RadButtonElement11.AccessibleName = "به روز رسانی شناسنامه ها"
        Me.RadButtonElement11.Name = "RadButtonElement11"
        Me.RadButtonElement11.Text = "جستجوی منهول"
        '
        'RadRibbonBarGroup8
        '
        Me.RadRibbonBarGroup8.AccessibleDescription = "سایر تنظیمات"
        Me.RadRibbonBarGroup8.AccessibleName = "سایر تنظیمات"
        Me.RadRibbonBarGroup8.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement12})
        Me.RadRibbonBarGroup8.Margin = New System.Windows.Forms.Padding(0)
        Me.RadRibbonBarGroup8.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup8.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup8.Name = "RadRibbonBarGroup8"
        Me.RadRibbonBarGroup8.Text = "گزارش"
        '
        'RadButtonElement12
        '
        Me.RadButtonElement12.AccessibleDescription = "تنظیمات کد PM"
        Me.RadButtonElement12.AccessibleName = "تنظیمات کد PM"
        Me.RadButtonElement12.Name = "RadButtonElement12"
        Me.RadButtonElement12.Text = "گزارش بازدید"
        '
        'RadRibbonFormBehavior1
        '
        Me.RadRibbonFormBehavior1.Form = Me
        '
        'RadRibbonFormBehavior3
        '
        Me.RadRibbonFormBehavior3.Form = Me
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(337, 279)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "RSA encode"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(337, 313)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(142, 30)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "RSA decode"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(-19, -16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(337, 398)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(142, 30)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Hash"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(337, 513)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(142, 32)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "enc file"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(337, 551)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(142, 32)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "enc file"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(80, 313)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 11
        Me.ComboBox1.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(80, 357)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(170, 357)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElement2})
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 698)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadStatusStrip1.Size = New System.Drawing.Size(1256, 25)
        Me.RadStatusStrip1.TabIndex = 14
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
        '
        'RadLabelElement2
        '
        Me.RadLabelElement2.AccessibleName = "LblStatus"
        Me.RadLabelElement2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabelElement2.Name = "RadLabelElement2"
        Me.RadStatusStrip1.SetSpring(Me.RadLabelElement2, False)
        Me.RadLabelElement2.Text = "RadLabelElement2"
        Me.RadLabelElement2.TextAlignment = System.Drawing.ContentAlignment.TopRight
        Me.RadLabelElement2.TextWrap = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(914, 425)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 48)
        Me.Button8.TabIndex = 15
        Me.Button8.Text = "go to register create"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Result
        '
        Me.Result.Location = New System.Drawing.Point(567, 313)
        Me.Result.Multiline = True
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(358, 63)
        Me.Result.TabIndex = 16
        Me.Result.Visible = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(914, 479)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(120, 89)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.Visible = False
        '
        'PicRegister
        '
        Me.PicRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicRegister.BackgroundImage = My.Resources.Resources.idseries_user_self_service_icon_md
        Me.PicRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRegister.Location = New System.Drawing.Point(670, 421)
        Me.PicRegister.Name = "PicRegister"
        Me.PicRegister.Size = New System.Drawing.Size(72, 83)
        Me.PicRegister.TabIndex = 19
        Me.PicRegister.TabStop = False
        Me.PicRegister.Visible = False
        '
        'Txt1
        '
        Me.Txt1.Location = New System.Drawing.Point(485, 279)
        Me.Txt1.Name = "Txt1"
        Me.Txt1.Size = New System.Drawing.Size(100, 20)
        Me.Txt1.TabIndex = 6
        Me.Txt1.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(1040, 479)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(163, 42)
        Me.Button9.TabIndex = 20
        Me.Button9.Text = "copy database"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(914, 574)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 29)
        Me.Button10.TabIndex = 21
        Me.Button10.Text = "export / import"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'RadRibbonBarGroup14
        '
        Me.RadRibbonBarGroup14.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement20, Me.RadButtonElement29})
        Me.RadRibbonBarGroup14.Name = "RadRibbonBarGroup14"
        Me.RadRibbonBarGroup14.Text = "dfgd"
        '
        'RadButtonElement20
        '
        Me.RadButtonElement20.Name = "RadButtonElement20"
        Me.RadButtonElement20.Text = "RadButtonElement20"
        '
        'RadButtonElement29
        '
        Me.RadButtonElement29.Name = "RadButtonElement29"
        Me.RadButtonElement29.Text = "RadButtonElement29"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(80, 181)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(208, 83)
        Me.Button11.TabIndex = 22
        Me.Button11.Text = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'FrmBazres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1256, 723)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.PicRegister)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Result)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Txt1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBehavior = Me.RadRibbonFormBehavior1
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconScaling = Telerik.WinControls.Enumerations.ImageScaling.None
        Me.Name = "FrmBazres"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نرم افزار بهره برداری ویستا"
        Me.ThemeName = "ControlDefault"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
