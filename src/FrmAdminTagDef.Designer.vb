<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminTagDef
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdminTagDef))
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.axLicenseControl1 = New ESRI.ArcGIS.Controls.AxLicenseControl()
        Me.RadLabelElement1 = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement2 = New Telerik.WinControls.UI.RadButtonElement()
        Me.BtnGps = New Telerik.WinControls.UI.RadButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BtnSelection = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblmapXY = New Telerik.WinControls.UI.RadLabel()
        Me.BtnShowAllPoint = New Telerik.WinControls.UI.RadButton()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.axToolbarControl1 = New ESRI.ArcGIS.Controls.AxToolbarControl()
        Me.axMapControl1 = New ESRI.ArcGIS.Controls.AxMapControl()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.BtnReadHF = New Telerik.WinControls.UI.RadButton()
        Me.BtnReadUHF = New Telerik.WinControls.UI.RadButton()
        Me.BtnTag_TblInsert = New Telerik.WinControls.UI.RadButton()
        Me.txtHFrfid = New Telerik.WinControls.UI.RadTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtUHFRfid = New Telerik.WinControls.UI.RadTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PMCode = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axLicenseControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnGps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblmapXY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.BtnReadHF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnReadUHF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnTag_TblInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHFrfid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUHFRfid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PMCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButton1.Image = My.Resources.Resources.maps_icon
        Me.RadButton1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButton1.Location = New System.Drawing.Point(512, 12)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(42, 61)
        Me.RadButton1.TabIndex = 51
        Me.RadButton1.Visible = False
        '
        'axLicenseControl1
        '
        Me.axLicenseControl1.Enabled = True
        Me.axLicenseControl1.Location = New System.Drawing.Point(12, 41)
        Me.axLicenseControl1.Name = "axLicenseControl1"
        Me.axLicenseControl1.OcxState = CType(resources.GetObject("axLicenseControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axLicenseControl1.Size = New System.Drawing.Size(32, 32)
        Me.axLicenseControl1.TabIndex = 50
        '
        'RadLabelElement1
        '
        Me.RadLabelElement1.Name = "RadLabelElement1"
        Me.RadStatusStrip1.SetSpring(Me.RadLabelElement1, False)
        Me.RadLabelElement1.Text = "کاربر فعال : علی رضایی"
        Me.RadLabelElement1.TextAlignment = System.Drawing.ContentAlignment.TopRight
        Me.RadLabelElement1.TextWrap = True
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElement1, Me.RadButtonElement1, Me.RadButtonElement2})
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 527)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadStatusStrip1.Size = New System.Drawing.Size(817, 24)
        Me.RadStatusStrip1.TabIndex = 39
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
        Me.RadStatusStrip1.Visible = False
        '
        'RadButtonElement1
        '
        Me.RadButtonElement1.Name = "RadButtonElement1"
        Me.RadStatusStrip1.SetSpring(Me.RadButtonElement1, False)
        Me.RadButtonElement1.Text = "خروج"
        '
        'RadButtonElement2
        '
        Me.RadButtonElement2.Name = "RadButtonElement2"
        Me.RadStatusStrip1.SetSpring(Me.RadButtonElement2, False)
        Me.RadButtonElement2.Text = "port name"
        '
        'BtnGps
        '
        Me.BtnGps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGps.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGps.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGps.Image = My.Resources.Resources.gps_off
        Me.BtnGps.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnGps.Location = New System.Drawing.Point(441, 12)
        Me.BtnGps.Name = "BtnGps"
        Me.BtnGps.Size = New System.Drawing.Size(65, 61)
        Me.BtnGps.TabIndex = 40
        Me.BtnGps.ThemeName = "ControlDefault"
        Me.BtnGps.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(441, 375)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 32)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(441, 413)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.TabIndex = 47
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'BtnSelection
        '
        Me.BtnSelection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnSelection.Location = New System.Drawing.Point(342, 12)
        Me.BtnSelection.Name = "BtnSelection"
        Me.BtnSelection.Size = New System.Drawing.Size(29, 28)
        Me.BtnSelection.TabIndex = 46
        Me.BtnSelection.Text = "Button2"
        Me.BtnSelection.UseVisualStyleBackColor = False
        Me.BtnSelection.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(-332, 177)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 66)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(441, 445)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 485)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Label1"
        '
        'LblmapXY
        '
        Me.LblmapXY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblmapXY.BackColor = System.Drawing.Color.Transparent
        Me.LblmapXY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LblmapXY.Location = New System.Drawing.Point(10, 499)
        Me.LblmapXY.Name = "LblmapXY"
        Me.LblmapXY.Size = New System.Drawing.Size(46, 16)
        Me.LblmapXY.TabIndex = 42
        Me.LblmapXY.Text = "X:0  Y:0"
        Me.LblmapXY.ThemeName = "ControlDefault"
        '
        'BtnShowAllPoint
        '
        Me.BtnShowAllPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPoint.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShowAllPoint.Image = My.Resources.Resources.Point
        Me.BtnShowAllPoint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowAllPoint.Location = New System.Drawing.Point(561, 12)
        Me.BtnShowAllPoint.Name = "BtnShowAllPoint"
        Me.BtnShowAllPoint.Size = New System.Drawing.Size(42, 61)
        Me.BtnShowAllPoint.TabIndex = 39
        '
        'RadButton3
        '
        Me.RadButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadButton3.Location = New System.Drawing.Point(193, 485)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton3.Size = New System.Drawing.Size(147, 52)
        Me.RadButton3.TabIndex = 40
        Me.RadButton3.Text = "اسکن RFID"
        Me.RadButton3.Visible = False
        '
        'axToolbarControl1
        '
        Me.axToolbarControl1.Location = New System.Drawing.Point(10, 12)
        Me.axToolbarControl1.Name = "axToolbarControl1"
        Me.axToolbarControl1.OcxState = CType(resources.GetObject("axToolbarControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axToolbarControl1.Size = New System.Drawing.Size(361, 28)
        Me.axToolbarControl1.TabIndex = 39
        '
        'axMapControl1
        '
        Me.axMapControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.axMapControl1.Location = New System.Drawing.Point(10, 12)
        Me.axMapControl1.Name = "axMapControl1"
        Me.axMapControl1.OcxState = CType(resources.GetObject("axMapControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axMapControl1.Size = New System.Drawing.Size(590, 534)
        Me.axMapControl1.TabIndex = 49
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.BtnReadHF)
        Me.SplitPanel2.Controls.Add(Me.BtnReadUHF)
        Me.SplitPanel2.Controls.Add(Me.BtnTag_TblInsert)
        Me.SplitPanel2.Controls.Add(Me.txtHFrfid)
        Me.SplitPanel2.Controls.Add(Me.Label9)
        Me.SplitPanel2.Controls.Add(Me.TxtUHFRfid)
        Me.SplitPanel2.Controls.Add(Me.Label7)
        Me.SplitPanel2.Controls.Add(Me.PMCode)
        Me.SplitPanel2.Controls.Add(Me.Label4)
        Me.SplitPanel2.Location = New System.Drawing.Point(616, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(201, 551)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.2527675!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(-206, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'BtnReadHF
        '
        Me.BtnReadHF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReadHF.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReadHF.Location = New System.Drawing.Point(3, 119)
        Me.BtnReadHF.Name = "BtnReadHF"
        Me.BtnReadHF.Size = New System.Drawing.Size(27, 28)
        Me.BtnReadHF.TabIndex = 69
        Me.BtnReadHF.Text = "..."
        '
        'BtnReadUHF
        '
        Me.BtnReadUHF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReadUHF.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReadUHF.Location = New System.Drawing.Point(3, 74)
        Me.BtnReadUHF.Name = "BtnReadUHF"
        Me.BtnReadUHF.Size = New System.Drawing.Size(27, 28)
        Me.BtnReadUHF.TabIndex = 68
        Me.BtnReadUHF.Text = "..."
        '
        'BtnTag_TblInsert
        '
        Me.BtnTag_TblInsert.Image = My.Resources.Resources.accept
        Me.BtnTag_TblInsert.Location = New System.Drawing.Point(3, 163)
        Me.BtnTag_TblInsert.Name = "BtnTag_TblInsert"
        Me.BtnTag_TblInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnTag_TblInsert.Size = New System.Drawing.Size(91, 31)
        Me.BtnTag_TblInsert.TabIndex = 67
        Me.BtnTag_TblInsert.Text = "ثبت تگ"
        '
        'txtHFrfid
        '
        Me.txtHFrfid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHFrfid.Enabled = False
        Me.txtHFrfid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHFrfid.Location = New System.Drawing.Point(36, 121)
        Me.txtHFrfid.Name = "txtHFrfid"
        Me.txtHFrfid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtHFrfid.Size = New System.Drawing.Size(159, 21)
        Me.txtHFrfid.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(119, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(76, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "تعریف کد دو:"
        '
        'TxtUHFRfid
        '
        Me.TxtUHFRfid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtUHFRfid.Enabled = False
        Me.TxtUHFRfid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUHFRfid.Location = New System.Drawing.Point(36, 76)
        Me.TxtUHFRfid.Name = "TxtUHFRfid"
        Me.TxtUHFRfid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtUHFRfid.Size = New System.Drawing.Size(159, 21)
        Me.TxtUHFRfid.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(113, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(82, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "تعریف کد یک:"
        '
        'PMCode
        '
        Me.PMCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PMCode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PMCode.Location = New System.Drawing.Point(3, 30)
        Me.PMCode.Name = "PMCode"
        Me.PMCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PMCode.Size = New System.Drawing.Size(192, 21)
        Me.PMCode.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(132, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(63, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "PM Code:"
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(817, 551)
        Me.RadSplitContainer1.TabIndex = 40
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.RadGroupBox1)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(612, 551)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.2527675!, 0.0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(206, 0)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.RadButton1)
        Me.RadGroupBox1.Controls.Add(Me.axLicenseControl1)
        Me.RadGroupBox1.Controls.Add(Me.BtnGps)
        Me.RadGroupBox1.Controls.Add(Me.Button3)
        Me.RadGroupBox1.Controls.Add(Me.Button2)
        Me.RadGroupBox1.Controls.Add(Me.BtnSelection)
        Me.RadGroupBox1.Controls.Add(Me.TextBox1)
        Me.RadGroupBox1.Controls.Add(Me.Button1)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.LblmapXY)
        Me.RadGroupBox1.Controls.Add(Me.BtnShowAllPoint)
        Me.RadGroupBox1.Controls.Add(Me.RadButton3)
        Me.RadGroupBox1.Controls.Add(Me.axToolbarControl1)
        Me.RadGroupBox1.Controls.Add(Me.axMapControl1)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(612, 551)
        Me.RadGroupBox1.TabIndex = 38
        '
        'FrmAdminTagDef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 551)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Name = "FrmAdminTagDef"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تعریف تگ"
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axLicenseControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnGps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblmapXY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowAllPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axToolbarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axMapControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        Me.SplitPanel2.PerformLayout()
        CType(Me.BtnReadHF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnReadUHF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTag_TblInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHFrfid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUHFRfid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PMCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Private WithEvents axLicenseControl1 As ESRI.ArcGIS.Controls.AxLicenseControl
    Friend WithEvents RadLabelElement1 As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents RadButtonElement1 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement2 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents BtnGps As Telerik.WinControls.UI.RadButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelection As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblmapXY As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BtnShowAllPoint As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Private WithEvents axToolbarControl1 As ESRI.ArcGIS.Controls.AxToolbarControl
    Private WithEvents axMapControl1 As ESRI.ArcGIS.Controls.AxMapControl
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents txtHFrfid As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PMCode As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnTag_TblInsert As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnReadHF As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnReadUHF As Telerik.WinControls.UI.RadButton
    Public WithEvents TxtUHFRfid As Telerik.WinControls.UI.RadTextBox
End Class
