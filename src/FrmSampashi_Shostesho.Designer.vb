<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSampashi_Shostesho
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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.LblFaaliyat = New Telerik.WinControls.UI.RadLabel()
        Me.LblTime = New Telerik.WinControls.UI.RadLabel()
        Me.LblDate = New Telerik.WinControls.UI.RadLabel()
        Me.LblPMcode = New Telerik.WinControls.UI.RadLabel()
        Me.GroupImages = New Telerik.WinControls.UI.RadGroupBox()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnShowCamera = New Telerik.WinControls.UI.RadButton()
        Me.Pic_Take = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupImages.SuspendLayout()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGridView1
        '
        Me.RadGridView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadGridView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridView1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RadGridView1.ForeColor = System.Drawing.Color.Black
        Me.RadGridView1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridView1.Location = New System.Drawing.Point(787, 37)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.ReadOnly = True
        Me.RadGridView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadGridView1.ShowGroupPanel = False
        Me.RadGridView1.Size = New System.Drawing.Size(472, 217)
        Me.RadGridView1.TabIndex = 8
        Me.RadGridView1.Text = "RadGridView1"
        Me.RadGridView1.Visible = False
        '
        'LblFaaliyat
        '
        Me.LblFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaaliyat.Location = New System.Drawing.Point(20, 3)
        Me.LblFaaliyat.Name = "LblFaaliyat"
        Me.LblFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblFaaliyat.Size = New System.Drawing.Size(118, 19)
        Me.LblFaaliyat.TabIndex = 12
        Me.LblFaaliyat.Text = "فعالیت : سم پاشی"
        Me.LblFaaliyat.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblTime
        '
        Me.LblTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(306, 22)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblTime.Size = New System.Drawing.Size(91, 19)
        Me.LblTime.TabIndex = 11
        Me.LblTime.Text = "ساعت : 14:23"
        Me.LblTime.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblDate
        '
        Me.LblDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDate.Location = New System.Drawing.Point(490, 22)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblDate.Size = New System.Drawing.Size(114, 19)
        Me.LblDate.TabIndex = 10
        Me.LblDate.Text = "تاریخ : 1394/02/02"
        Me.LblDate.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'LblPMcode
        '
        Me.LblPMcode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPMcode.Location = New System.Drawing.Point(15, 22)
        Me.LblPMcode.Name = "LblPMcode"
        Me.LblPMcode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblPMcode.Size = New System.Drawing.Size(131, 19)
        Me.LblPMcode.TabIndex = 9
        Me.LblPMcode.Text = "کم : 2565656565656"
        Me.LblPMcode.TextAlignment = System.Drawing.ContentAlignment.TopRight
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
        Me.GroupImages.Location = New System.Drawing.Point(15, 47)
        Me.GroupImages.Name = "GroupImages"
        Me.GroupImages.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupImages.Size = New System.Drawing.Size(600, 189)
        Me.GroupImages.TabIndex = 49
        Me.GroupImages.Text = "عکس ها"
        '
        'BtnSave
        '
        Me.BtnSave.Image = Global.MiveRa.My.Resources.Resources.Accept_icon_72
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
        Me.BtnShowCamera.Image = Global.MiveRa.My.Resources.Resources.عکس_1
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
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.RadGridView1)
        Me.Panel2.Controls.Add(Me.GroupImages)
        Me.Panel2.Controls.Add(Me.LblFaaliyat)
        Me.Panel2.Controls.Add(Me.LblTime)
        Me.Panel2.Controls.Add(Me.LblDate)
        Me.Panel2.Controls.Add(Me.LblPMcode)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(648, 499)
        Me.Panel2.TabIndex = 50
        '
        'FrmSampashi_Shostesho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 499)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmSampashi_Shostesho"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم"
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblPMcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupImages.ResumeLayout(False)
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShowCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Take, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents LblFaaliyat As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblTime As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblDate As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LblPMcode As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GroupImages As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnShowCamera As Telerik.WinControls.UI.RadButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Pic_Take As System.Windows.Forms.PictureBox
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
End Class
