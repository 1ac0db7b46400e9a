<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActive))
        Me.txtCompanyName = New System.Windows.Forms.Label()
        Me.txtFirst = New System.Windows.Forms.MaskedTextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.txtMain = New System.Windows.Forms.MaskedTextBox()
        Me.btnPrint = New Telerik.WinControls.UI.RadButton()
        Me.btnActive = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        CType(Me.btnPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.txtCompanyName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.Color.Navy
        Me.txtCompanyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCompanyName.Location = New System.Drawing.Point(13, 18)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(432, 59)
        Me.txtCompanyName.TabIndex = 194
        Me.txtCompanyName.Text = "جهت فعال سازی نرم افزار بایگانی الکترونیک با شرکت داده گستران نمونه تماس حاصل " & _
    "نمایید"
        Me.txtCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirst
        '
        Me.txtFirst.BackColor = System.Drawing.Color.White
        Me.txtFirst.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFirst.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtFirst.Location = New System.Drawing.Point(81, 91)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.ReadOnly = True
        Me.txtFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirst.Size = New System.Drawing.Size(222, 23)
        Me.txtFirst.TabIndex = 191
        Me.txtFirst.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label1.Location = New System.Drawing.Point(307, 124)
        Me.label1.Name = "label1"
        Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.label1.Size = New System.Drawing.Size(76, 13)
        Me.label1.TabIndex = 192
        Me.label1.Text = "کد فعال ساز :"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.label6.ForeColor = System.Drawing.Color.Black
        Me.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label6.Location = New System.Drawing.Point(307, 91)
        Me.label6.Name = "label6"
        Me.label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.label6.Size = New System.Drawing.Size(80, 13)
        Me.label6.TabIndex = 193
        Me.label6.Text = "کد فعال اولیه :"
        '
        'txtMain
        '
        Me.txtMain.BackColor = System.Drawing.Color.White
        Me.txtMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMain.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtMain.Location = New System.Drawing.Point(81, 124)
        Me.txtMain.Name = "txtMain"
        Me.txtMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMain.Size = New System.Drawing.Size(222, 21)
        Me.txtMain.TabIndex = 188
        Me.txtMain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.Location = New System.Drawing.Point(246, 194)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(226, 40)
        Me.btnPrint.TabIndex = 189
        Me.btnPrint.Text = "چاپ کد فعال اولیه"
        '
        'btnActive
        '
        Me.btnActive.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnActive.Image = CType(resources.GetObject("btnActive.Image"), System.Drawing.Image)
        Me.btnActive.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActive.Location = New System.Drawing.Point(12, 194)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(223, 40)
        Me.btnActive.TabIndex = 190
        Me.btnActive.Text = "فعال سازی نرم افزار"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.txtFirst)
        Me.RadGroupBox1.Controls.Add(Me.txtCompanyName)
        Me.RadGroupBox1.Controls.Add(Me.txtMain)
        Me.RadGroupBox1.Controls.Add(Me.label6)
        Me.RadGroupBox1.Controls.Add(Me.label1)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(460, 176)
        Me.RadGroupBox1.TabIndex = 195
        '
        'frmActive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 247)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnActive)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActive"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmActive"
        CType(Me.btnPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtCompanyName As System.Windows.Forms.Label
    Private WithEvents txtFirst As System.Windows.Forms.MaskedTextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents txtMain As System.Windows.Forms.MaskedTextBox
    Private WithEvents btnPrint As Telerik.WinControls.UI.RadButton
    Private WithEvents btnActive As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
End Class
