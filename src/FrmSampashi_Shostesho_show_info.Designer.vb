<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSampashi_Shostesho_show_info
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
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.اطلاعات = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.GroupImages = New Telerik.WinControls.UI.RadGroupBox()
        Me.Pic_Take = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnShowCamera = New Telerik.WinControls.UI.RadButton()
        Me.LblFaaliyat = New Telerik.WinControls.UI.RadLabel()
        Me.LblTime = New Telerik.WinControls.UI.RadLabel()
        Me.Group3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.LblDate = New Telerik.WinControls.UI.RadLabel()
        Me.Group2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.LblPMcode = New Telerik.WinControls.UI.RadLabel()
        Me.Group1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.اطلاعات.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupImages.SuspendLayout()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadPageView1.Controls.Add(Me.اطلاعات)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView1.Location = New System.Drawing.Point(12, 12)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadPageView1.SelectedPage = Me.اطلاعات
        Me.RadPageView1.Size = New System.Drawing.Size(648, 585)
        Me.RadPageView1.TabIndex = 0
        Me.RadPageView1.Text = "RadPageView1"
        '
        'اطلاعات
        '
        Me.اطلاعات.Controls.Add(Me.Panel2)
        Me.اطلاعات.ItemSize = New System.Drawing.SizeF(55.0!, 28.0!)
        Me.اطلاعات.Location = New System.Drawing.Point(10, 37)
        Me.اطلاعات.Name = "اطلاعات"
        Me.اطلاعات.Size = New System.Drawing.Size(627, 537)
        Me.اطلاعات.Text = "اطلاعات"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.BtnSave)
        Me.Panel2.Controls.Add(Me.GroupImages)
        Me.Panel2.Controls.Add(Me.LblFaaliyat)
        Me.Panel2.Controls.Add(Me.LblTime)
        Me.Panel2.Controls.Add(Me.Group3)
        Me.Panel2.Controls.Add(Me.LblDate)
        Me.Panel2.Controls.Add(Me.Group2)
        Me.Panel2.Controls.Add(Me.LblPMcode)
        Me.Panel2.Controls.Add(Me.Group1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(627, 537)
        Me.Panel2.TabIndex = 51
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Location = New System.Drawing.Point(515, 481)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(103, 41)
        Me.BtnSave.TabIndex = 51
        Me.BtnSave.Text = "ثبت اطلاعات"
        '
        'GroupImages
        '
        Me.GroupImages.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GroupImages.Controls.Add(Me.Pic_Take)
        Me.GroupImages.Controls.Add(Me.Panel3)
        Me.GroupImages.Controls.Add(Me.BtnShowCamera)
        Me.GroupImages.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupImages.HeaderText = "عکس ها"
        Me.GroupImages.Location = New System.Drawing.Point(10, 246)
        Me.GroupImages.Name = "GroupImages"
        Me.GroupImages.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupImages.Size = New System.Drawing.Size(604, 218)
        Me.GroupImages.TabIndex = 50
        Me.GroupImages.Text = "عکس ها"
        '
        'Pic_Take
        '
        Me.Pic_Take.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pic_Take.Location = New System.Drawing.Point(17, 76)
        Me.Pic_Take.Name = "Pic_Take"
        Me.Pic_Take.Size = New System.Drawing.Size(59, 52)
        Me.Pic_Take.TabIndex = 52
        Me.Pic_Take.TabStop = False
        Me.Pic_Take.Visible = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(82, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(517, 170)
        Me.Panel3.TabIndex = 45
        '
        'BtnShowCamera
        '
        Me.BtnShowCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnShowCamera.Location = New System.Drawing.Point(17, 29)
        Me.BtnShowCamera.Name = "BtnShowCamera"
        Me.BtnShowCamera.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnShowCamera.Size = New System.Drawing.Size(59, 41)
        Me.BtnShowCamera.TabIndex = 44
        Me.BtnShowCamera.Text = "دوربین"
        '
        'LblFaaliyat
        '
        Me.LblFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaaliyat.Location = New System.Drawing.Point(41, 13)
        Me.LblFaaliyat.Name = "LblFaaliyat"
        Me.LblFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblFaaliyat.Size = New System.Drawing.Size(109, 18)
        Me.LblFaaliyat.TabIndex = 12
        Me.LblFaaliyat.Text = "فعالیت : سم پاشی"
        Me.LblFaaliyat.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblTime
        '
        Me.LblTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(295, 37)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblTime.Size = New System.Drawing.Size(85, 18)
        Me.LblTime.TabIndex = 11
        Me.LblTime.Text = "ساعت : 14:23"
        Me.LblTime.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'Group3
        '
        Me.Group3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group3.HeaderText = "وضعیت انشعاب"
        Me.Group3.Location = New System.Drawing.Point(10, 181)
        Me.Group3.Name = "Group3"
        Me.Group3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group3.Size = New System.Drawing.Size(604, 50)
        Me.Group3.TabIndex = 6
        Me.Group3.Text = "وضعیت انشعاب"
        '
        'LblDate
        '
        Me.LblDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDate.Location = New System.Drawing.Point(520, 37)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblDate.Size = New System.Drawing.Size(106, 18)
        Me.LblDate.TabIndex = 10
        Me.LblDate.Text = "تاریخ : 1394/02/02"
        Me.LblDate.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'Group2
        '
        Me.Group2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group2.HeaderText = "وضعیت منهول"
        Me.Group2.Location = New System.Drawing.Point(12, 125)
        Me.Group2.Name = "Group2"
        Me.Group2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group2.Size = New System.Drawing.Size(602, 50)
        Me.Group2.TabIndex = 5
        Me.Group2.Text = "وضعیت منهول"
        '
        'LblPMcode
        '
        Me.LblPMcode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPMcode.Location = New System.Drawing.Point(19, 37)
        Me.LblPMcode.Name = "LblPMcode"
        Me.LblPMcode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblPMcode.Size = New System.Drawing.Size(153, 18)
        Me.LblPMcode.TabIndex = 9
        Me.LblPMcode.Text = "کد پی ام : 2565656565656"
        Me.LblPMcode.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'Group1
        '
        Me.Group1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group1.HeaderText = "وضعیت شبکه"
        Me.Group1.Location = New System.Drawing.Point(12, 69)
        Me.Group1.Name = "Group1"
        Me.Group1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group1.Size = New System.Drawing.Size(602, 50)
        Me.Group1.TabIndex = 7
        Me.Group1.Text = "وضعیت شبکه"
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.PictureBox1)
        Me.RadPageViewPage2.Controls.Add(Me.Panel1)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(103.0!, 28.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(637, 537)
        Me.RadPageViewPage2.Text = "عکس های مربوطه"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(631, 355)
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(3, 364)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(631, 170)
        Me.Panel1.TabIndex = 51
        '
        'FrmSampashi_Shostesho_show_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 609)
        Me.Controls.Add(Me.RadPageView1)
        Me.MaximizeBox = False
        Me.Name = "FrmSampashi_Shostesho_show_info"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmSampashi_Shostesho_show_info"
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.اطلاعات.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupImages.ResumeLayout(False)
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents اطلاعات As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblFaaliyat As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblTime As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Group3 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents LblDate As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Group2 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents LblPMcode As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Group1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Pic_Take As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupImages As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnShowCamera As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
End Class
