<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdminKontrolMeydani_info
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
        Me.Panel_Mojri = New System.Windows.Forms.Panel()
        Me.GroupImages = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnShowCamera = New Telerik.WinControls.UI.RadButton()
        Me.Pic_Take = New System.Windows.Forms.PictureBox()
        Me.LblFaaliyat = New Telerik.WinControls.UI.RadLabel()
        Me.LblTime = New Telerik.WinControls.UI.RadLabel()
        Me.LblDate = New Telerik.WinControls.UI.RadLabel()
        Me.LblPMcode = New Telerik.WinControls.UI.RadLabel()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_mojri_image = New System.Windows.Forms.Panel()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.اطلاعات.SuspendLayout()
        Me.Panel_Mojri.SuspendLayout()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupImages.SuspendLayout()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RadPageView1.Location = New System.Drawing.Point(7, 8)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadPageView1.SelectedPage = Me.اطلاعات
        Me.RadPageView1.Size = New System.Drawing.Size(684, 475)
        Me.RadPageView1.TabIndex = 2
        Me.RadPageView1.Text = "RadPageView1"
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        '
        'اطلاعات
        '
        Me.اطلاعات.Controls.Add(Me.Panel_Mojri)
        Me.اطلاعات.ItemSize = New System.Drawing.SizeF(160.0!, 28.0!)
        Me.اطلاعات.Location = New System.Drawing.Point(10, 37)
        Me.اطلاعات.Name = "اطلاعات"
        Me.اطلاعات.Size = New System.Drawing.Size(663, 427)
        Me.اطلاعات.Text = "اطلاعات وارد شده توسط مجری"
        '
        'Panel_Mojri
        '
        Me.Panel_Mojri.AutoScroll = True
        Me.Panel_Mojri.Controls.Add(Me.GroupImages)
        Me.Panel_Mojri.Controls.Add(Me.LblFaaliyat)
        Me.Panel_Mojri.Controls.Add(Me.LblTime)
        Me.Panel_Mojri.Controls.Add(Me.LblDate)
        Me.Panel_Mojri.Controls.Add(Me.LblPMcode)
        Me.Panel_Mojri.Location = New System.Drawing.Point(3, 6)
        Me.Panel_Mojri.Name = "Panel_Mojri"
        Me.Panel_Mojri.Size = New System.Drawing.Size(653, 413)
        Me.Panel_Mojri.TabIndex = 0
        '
        'GroupImages
        '
        Me.GroupImages.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GroupImages.Controls.Add(Me.BtnSave)
        Me.GroupImages.Controls.Add(Me.Panel1)
        Me.GroupImages.Controls.Add(Me.BtnShowCamera)
        Me.GroupImages.Controls.Add(Me.Pic_Take)
        Me.GroupImages.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupImages.HeaderText = "عکس ها"
        Me.GroupImages.Location = New System.Drawing.Point(23, 51)
        Me.GroupImages.Name = "GroupImages"
        Me.GroupImages.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupImages.Size = New System.Drawing.Size(600, 189)
        Me.GroupImages.TabIndex = 54
        Me.GroupImages.Text = "عکس ها"
        '
        'BtnSave
        '
        Me.BtnSave.Image = My.Resources.Resources.Accept_icon_72
        Me.BtnSave.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnSave.Location = New System.Drawing.Point(13, 109)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(76, 75)
        Me.BtnSave.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(100, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(489, 161)
        Me.Panel1.TabIndex = 45
        '
        'BtnShowCamera
        '
        Me.BtnShowCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnShowCamera.Image = My.Resources.Resources.عکس_1
        Me.BtnShowCamera.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnShowCamera.Location = New System.Drawing.Point(13, 23)
        Me.BtnShowCamera.Name = "BtnShowCamera"
        Me.BtnShowCamera.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnShowCamera.Size = New System.Drawing.Size(76, 72)
        Me.BtnShowCamera.TabIndex = 44
        '
        'Pic_Take
        '
        Me.Pic_Take.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pic_Take.Location = New System.Drawing.Point(84, 9)
        Me.Pic_Take.Name = "Pic_Take"
        Me.Pic_Take.Size = New System.Drawing.Size(28, 24)
        Me.Pic_Take.TabIndex = 46
        Me.Pic_Take.TabStop = False
        Me.Pic_Take.Visible = False
        '
        'LblFaaliyat
        '
        Me.LblFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaaliyat.Location = New System.Drawing.Point(30, 10)
        Me.LblFaaliyat.Name = "LblFaaliyat"
        Me.LblFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblFaaliyat.Size = New System.Drawing.Size(118, 19)
        Me.LblFaaliyat.TabIndex = 53
        Me.LblFaaliyat.Text = "فعالیت : سم پاشی"
        Me.LblFaaliyat.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblTime
        '
        Me.LblTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(316, 29)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblTime.Size = New System.Drawing.Size(91, 19)
        Me.LblTime.TabIndex = 52
        Me.LblTime.Text = "ساعت : 14:23"
        Me.LblTime.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblDate
        '
        Me.LblDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDate.Location = New System.Drawing.Point(500, 29)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblDate.Size = New System.Drawing.Size(114, 19)
        Me.LblDate.TabIndex = 51
        Me.LblDate.Text = "تاریخ : 1394/02/02"
        Me.LblDate.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblPMcode
        '
        Me.LblPMcode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPMcode.Location = New System.Drawing.Point(25, 29)
        Me.LblPMcode.Name = "LblPMcode"
        Me.LblPMcode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblPMcode.Size = New System.Drawing.Size(131, 19)
        Me.LblPMcode.TabIndex = 50
        Me.LblPMcode.Text = "کم : 2565656565656"
        Me.LblPMcode.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.PictureBox1)
        Me.RadPageViewPage2.Controls.Add(Me.Panel_mojri_image)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(176.0!, 28.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(663, 427)
        Me.RadPageViewPage2.Text = "عکس های گرفته شده توسط مجری"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(660, 286)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Panel_mojri_image
        '
        Me.Panel_mojri_image.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_mojri_image.AutoScroll = True
        Me.Panel_mojri_image.Location = New System.Drawing.Point(2, 295)
        Me.Panel_mojri_image.Name = "Panel_mojri_image"
        Me.Panel_mojri_image.Size = New System.Drawing.Size(660, 129)
        Me.Panel_mojri_image.TabIndex = 1
        '
        'FrmAdminKontrolMeydani_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 491)
        Me.Controls.Add(Me.RadPageView1)
        Me.Name = "FrmAdminKontrolMeydani_info"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "FrmAdminKontrolMeydani_info"
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.اطلاعات.ResumeLayout(False)
        Me.Panel_Mojri.ResumeLayout(False)
        Me.Panel_Mojri.PerformLayout()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupImages.ResumeLayout(False)
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents اطلاعات As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Panel_Mojri As System.Windows.Forms.Panel
    Friend WithEvents GroupImages As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnShowCamera As Telerik.WinControls.UI.RadButton
    Friend WithEvents Pic_Take As System.Windows.Forms.PictureBox
    Friend WithEvents LblFaaliyat As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblTime As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblDate As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblPMcode As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_mojri_image As System.Windows.Forms.Panel
End Class
