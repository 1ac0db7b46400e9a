<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBarrsi_Sourt_Vaziyat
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
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.GridBazrea = New Telerik.WinControls.UI.RadGridView()
        Me.BtnShow = New Telerik.WinControls.UI.RadButton()
        Me.DrpFaaliyat = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GridKarmand = New Telerik.WinControls.UI.RadGridView()
        Me.GridNazer = New Telerik.WinControls.UI.RadGridView()
        CType(Me.GridBazrea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridBazrea.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridKarmand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridKarmand.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridNazer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridNazer.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridBazrea
        '
        Me.GridBazrea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridBazrea.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridBazrea.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridBazrea.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridBazrea.ForeColor = System.Drawing.Color.Black
        Me.GridBazrea.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridBazrea.Location = New System.Drawing.Point(12, 60)
        '
        'GridBazrea
        '
        Me.GridBazrea.MasterTemplate.AllowAddNewRow = False
        Me.GridBazrea.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.GridBazrea.MasterTemplate.EnableFiltering = True
        Me.GridBazrea.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.GridBazrea.Name = "GridBazrea"
        Me.GridBazrea.ReadOnly = True
        Me.GridBazrea.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridBazrea.Size = New System.Drawing.Size(656, 269)
        Me.GridBazrea.TabIndex = 22
        Me.GridBazrea.Text = "RadGridView2"
        '
        'BtnShow
        '
        Me.BtnShow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShow.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnShow.Location = New System.Drawing.Point(12, 12)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(168, 28)
        Me.BtnShow.TabIndex = 21
        Me.BtnShow.Text = "نمایش"
        '
        'DrpFaaliyat
        '
        Me.DrpFaaliyat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrpFaaliyat.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DrpFaaliyat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DrpFaaliyat.Location = New System.Drawing.Point(420, 10)
        Me.DrpFaaliyat.Name = "DrpFaaliyat"
        Me.DrpFaaliyat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DrpFaaliyat.Size = New System.Drawing.Size(161, 21)
        Me.DrpFaaliyat.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(580, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "عنوان فعالیت :"
        '
        'GridKarmand
        '
        Me.GridKarmand.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridKarmand.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridKarmand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridKarmand.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridKarmand.ForeColor = System.Drawing.Color.Black
        Me.GridKarmand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridKarmand.Location = New System.Drawing.Point(12, 335)
        '
        'GridKarmand
        '
        Me.GridKarmand.MasterTemplate.AllowAddNewRow = False
        Me.GridKarmand.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.GridKarmand.MasterTemplate.EnableFiltering = True
        Me.GridKarmand.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.GridKarmand.Name = "GridKarmand"
        Me.GridKarmand.ReadOnly = True
        Me.GridKarmand.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridKarmand.Size = New System.Drawing.Size(656, 149)
        Me.GridKarmand.TabIndex = 23
        Me.GridKarmand.Text = "RadGridView1"
        '
        'GridNazer
        '
        Me.GridNazer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridNazer.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridNazer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridNazer.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridNazer.ForeColor = System.Drawing.Color.Black
        Me.GridNazer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridNazer.Location = New System.Drawing.Point(12, 60)
        '
        'GridNazer
        '
        Me.GridNazer.MasterTemplate.AllowAddNewRow = False
        Me.GridNazer.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.GridNazer.MasterTemplate.EnableFiltering = True
        Me.GridNazer.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.GridNazer.Name = "GridNazer"
        Me.GridNazer.ReadOnly = True
        Me.GridNazer.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridNazer.Size = New System.Drawing.Size(1084, 329)
        Me.GridNazer.TabIndex = 22
        Me.GridNazer.Text = "RadGridView2"
        '
        'FrmBarrsi_Sourt_Vaziyat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 512)
        Me.Controls.Add(Me.GridKarmand)
        Me.Controls.Add(Me.GridBazrea)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.DrpFaaliyat)
        Me.Controls.Add(Me.Label4)
        Me.Name = "FrmBarrsi_Sourt_Vaziyat"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "بررسی صورت وضعیت"
        CType(Me.GridBazrea.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridBazrea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrpFaaliyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridKarmand.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridKarmand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridNazer.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridNazer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridBazrea As Telerik.WinControls.UI.RadGridView
    Friend WithEvents BtnShow As Telerik.WinControls.UI.RadButton
    Friend WithEvents DrpFaaliyat As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GridKarmand As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridNazer As Telerik.WinControls.UI.RadGridView
End Class
