<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKontrolMeydani_info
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
        Me.PanelMojri = New System.Windows.Forms.Panel()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PanelNazer = New System.Windows.Forms.Panel()
        Me.GroupImages = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnShowCamera = New Telerik.WinControls.UI.RadButton()
        Me.Pic_Take = New System.Windows.Forms.PictureBox()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.اطلاعات.SuspendLayout()
        Me.RadPageViewPage2.SuspendLayout()
        Me.PanelNazer.SuspendLayout()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupImages.SuspendLayout()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadPageView1.Controls.Add(Me.اطلاعات)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView1.Location = New System.Drawing.Point(3, 12)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage2
        Me.RadPageView1.Size = New System.Drawing.Size(640, 470)
        Me.RadPageView1.TabIndex = 2
        Me.RadPageView1.Text = "RadPageView1"
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        '
        'اطلاعات
        '
        Me.اطلاعات.Controls.Add(Me.PanelMojri)
        Me.اطلاعات.ItemSize = New System.Drawing.SizeF(160.0!, 28.0!)
        Me.اطلاعات.Location = New System.Drawing.Point(10, 37)
        Me.اطلاعات.Name = "اطلاعات"
        Me.اطلاعات.Size = New System.Drawing.Size(619, 422)
        Me.اطلاعات.Text = "اطلاعات وارد شده توسط مجری"
        '
        'PanelMojri
        '
        Me.PanelMojri.AutoScroll = True
        Me.PanelMojri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMojri.Location = New System.Drawing.Point(0, 0)
        Me.PanelMojri.Name = "PanelMojri"
        Me.PanelMojri.Size = New System.Drawing.Size(619, 422)
        Me.PanelMojri.TabIndex = 51
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.PanelNazer)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(37.0!, 28.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(619, 422)
        Me.RadPageViewPage2.Text = "ناظر"
        '
        'PanelNazer
        '
        Me.PanelNazer.AutoScroll = True
        Me.PanelNazer.Controls.Add(Me.GroupImages)
        Me.PanelNazer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNazer.Location = New System.Drawing.Point(0, 0)
        Me.PanelNazer.Name = "PanelNazer"
        Me.PanelNazer.Size = New System.Drawing.Size(619, 422)
        Me.PanelNazer.TabIndex = 52
        '
        'GroupImages
        '
        Me.GroupImages.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GroupImages.Controls.Add(Me.BtnSave)
        Me.GroupImages.Controls.Add(Me.Panel1)
        Me.GroupImages.Controls.Add(Me.BtnShowCamera)
        Me.GroupImages.Controls.Add(Me.Pic_Take)
        Me.GroupImages.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupImages.HeaderText = "عکس ها"
        Me.GroupImages.Location = New System.Drawing.Point(9, 11)
        Me.GroupImages.Name = "GroupImages"
        Me.GroupImages.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupImages.Size = New System.Drawing.Size(600, 189)
        Me.GroupImages.TabIndex = 50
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
        Me.Pic_Take.Image = My.Resources.Resources._91748_449
        Me.Pic_Take.Location = New System.Drawing.Point(80, 14)
        Me.Pic_Take.Name = "Pic_Take"
        Me.Pic_Take.Size = New System.Drawing.Size(28, 24)
        Me.Pic_Take.TabIndex = 46
        Me.Pic_Take.TabStop = False
        Me.Pic_Take.Visible = False
        '
        'FrmKontrolMeydani_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 494)
        Me.Controls.Add(Me.RadPageView1)
        Me.Name = "FrmKontrolMeydani_info"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "FrmKontrolMeydani_info"
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.اطلاعات.ResumeLayout(False)
        Me.RadPageViewPage2.ResumeLayout(False)
        Me.PanelNazer.ResumeLayout(False)
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupImages.ResumeLayout(False)
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents اطلاعات As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PanelMojri As System.Windows.Forms.Panel
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PanelNazer As System.Windows.Forms.Panel
    Friend WithEvents GroupImages As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnShowCamera As Telerik.WinControls.UI.RadButton
    Friend WithEvents Pic_Take As System.Windows.Forms.PictureBox
End Class
