<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPersonal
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
        Dim FnameLname_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Username_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Password_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Fname_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Lname_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Naghsh_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Personal_ID_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim vaziyat_Column1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim Title_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim IsLockedOut_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim CreateDate_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim LastLoginDate_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim LastPasswordChangedDate_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim LastLockoutDate_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim FailedPasswordAttemptCount_Column As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Me.GridViewPersonal_Tbl = New Telerik.WinControls.UI.RadGridView()
        Me.RadButton5 = New Telerik.WinControls.UI.RadButton()
        Me.BtnDelete = New Telerik.WinControls.UI.RadButton()
        Me.BtnSave = New Telerik.WinControls.UI.RadButton()
        Me.Group1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtPassword = New Telerik.WinControls.UI.RadTextBox()
        Me.TxtUsername = New Telerik.WinControls.UI.RadTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtPasswordRe = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtLname = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFname = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnChangePsssword = New Telerik.WinControls.UI.RadButton()
        Me.BtnProfile = New Telerik.WinControls.UI.RadButton()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.GridViewPersonal_Tbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPersonal_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.TxtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPasswordRe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnChangePsssword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewPersonal_Tbl
        '
        Me.GridViewPersonal_Tbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GridViewPersonal_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPersonal_Tbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridViewPersonal_Tbl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridViewPersonal_Tbl.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersonal_Tbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridViewPersonal_Tbl.Location = New System.Drawing.Point(12, 12)
        '
        'GridViewPersonal_Tbl.MasterTemplate
        '
        Me.GridViewPersonal_Tbl.MasterTemplate.AllowAddNewRow = False
        Me.GridViewPersonal_Tbl.MasterTemplate.AutoGenerateColumns = False
        Me.GridViewPersonal_Tbl.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        FnameLname_Column.EnableExpressionEditor = False
        FnameLname_Column.FieldName = "FnameLname"
        FnameLname_Column.HeaderText = "نام و خانوادگی"
        FnameLname_Column.Name = "FnameLname"
        FnameLname_Column.Width = 139
        Username_Column.EnableExpressionEditor = False
        Username_Column.FieldName = "Username"
        Username_Column.HeaderText = "نام کاربری"
        Username_Column.IsVisible = False
        Username_Column.Name = "Username"
        Username_Column.Width = 87
        Password_Column.EnableExpressionEditor = False
        Password_Column.FieldName = "Password"
        Password_Column.HeaderText = "Password"
        Password_Column.IsVisible = False
        Password_Column.Name = "Password"
        Password_Column.Width = 64
        Fname_Column.EnableExpressionEditor = False
        Fname_Column.FieldName = "Fname"
        Fname_Column.HeaderText = "Fname"
        Fname_Column.IsVisible = False
        Fname_Column.Name = "Fname"
        Fname_Column.Width = 46
        Lname_Column.EnableExpressionEditor = False
        Lname_Column.FieldName = "Lname"
        Lname_Column.HeaderText = "Lname"
        Lname_Column.IsVisible = False
        Lname_Column.Name = "Lname"
        Lname_Column.Width = 45
        Naghsh_Column.EnableExpressionEditor = False
        Naghsh_Column.FieldName = "Naghsh"
        Naghsh_Column.HeaderText = "Naghsh"
        Naghsh_Column.IsVisible = False
        Naghsh_Column.Name = "Naghsh"
        Naghsh_Column.Width = 45
        Personal_ID_Column.EnableExpressionEditor = False
        Personal_ID_Column.FieldName = "Personal_ID"
        Personal_ID_Column.HeaderText = "Personal_ID"
        Personal_ID_Column.IsVisible = False
        Personal_ID_Column.Name = "Personal_ID"
        Personal_ID_Column.Width = 46
        vaziyat_Column1.EnableExpressionEditor = False
        vaziyat_Column1.FieldName = "Vaziyat"
        vaziyat_Column1.HeaderText = "تایید شده؟"
        vaziyat_Column1.Name = "Vaziyat"
        vaziyat_Column1.Width = 93
        Title_Column.EnableExpressionEditor = False
        Title_Column.FieldName = "Title"
        Title_Column.HeaderText = "نقش"
        Title_Column.Name = "Title"
        Title_Column.Width = 122
        IsLockedOut_Column.EnableExpressionEditor = False
        IsLockedOut_Column.FieldName = "IsLockedOut"
        IsLockedOut_Column.HeaderText = "بلوکه شده؟"
        IsLockedOut_Column.Name = "IsLockedOut"
        IsLockedOut_Column.Width = 110
        CreateDate_Column.EnableExpressionEditor = False
        CreateDate_Column.FieldName = "CreateDate"
        CreateDate_Column.HeaderText = "تاریخ ایجاد"
        CreateDate_Column.Name = "CreateDate"
        CreateDate_Column.Width = 110
        LastLoginDate_Column.EnableExpressionEditor = False
        LastLoginDate_Column.FieldName = "LastLoginDate"
        LastLoginDate_Column.HeaderText = "آخرین ورود"
        LastLoginDate_Column.Name = "LastLoginDate"
        LastLoginDate_Column.Width = 102
        LastPasswordChangedDate_Column.EnableExpressionEditor = False
        LastPasswordChangedDate_Column.FieldName = "LastPasswordChangedDate"
        LastPasswordChangedDate_Column.HeaderText = "آخرین تغییر کلمه عبور"
        LastPasswordChangedDate_Column.Name = "LastPasswordChangedDate"
        LastPasswordChangedDate_Column.SortOrder = Telerik.WinControls.UI.RadSortOrder.Ascending
        LastPasswordChangedDate_Column.Width = 136
        LastLockoutDate_Column.EnableExpressionEditor = False
        LastLockoutDate_Column.FieldName = "LastLockoutDate"
        LastLockoutDate_Column.HeaderText = "آخرین بلوکه شدن"
        LastLockoutDate_Column.IsVisible = False
        LastLockoutDate_Column.Name = "LastLockoutDate"
        LastLockoutDate_Column.Width = 60
        FailedPasswordAttemptCount_Column.EnableExpressionEditor = False
        FailedPasswordAttemptCount_Column.FieldName = "FailedPasswordAttemptCount"
        FailedPasswordAttemptCount_Column.HeaderText = "کلمه عبور اشتباه"
        FailedPasswordAttemptCount_Column.IsVisible = False
        FailedPasswordAttemptCount_Column.Name = "FailedPasswordAttemptCount"
        FailedPasswordAttemptCount_Column.Width = 14
        Me.GridViewPersonal_Tbl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {FnameLname_Column, Username_Column, Password_Column, Fname_Column, Lname_Column, Naghsh_Column, Personal_ID_Column, vaziyat_Column1, Title_Column, IsLockedOut_Column, CreateDate_Column, LastLoginDate_Column, LastPasswordChangedDate_Column, LastLockoutDate_Column, FailedPasswordAttemptCount_Column})
        Me.GridViewPersonal_Tbl.MasterTemplate.ShowRowHeaderColumn = False
        SortDescriptor1.PropertyName = "LastPasswordChangedDate"
        Me.GridViewPersonal_Tbl.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        Me.GridViewPersonal_Tbl.Name = "GridViewPersonal_Tbl"
        Me.GridViewPersonal_Tbl.ReadOnly = True
        Me.GridViewPersonal_Tbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GridViewPersonal_Tbl.ShowGroupPanel = False
        Me.GridViewPersonal_Tbl.Size = New System.Drawing.Size(807, 313)
        Me.GridViewPersonal_Tbl.TabIndex = 44
        Me.GridViewPersonal_Tbl.Text = "RadGridView1"
        '
        'RadButton5
        '
        Me.RadButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton5.Image = My.Resources.Resources.images__1_
        Me.RadButton5.Location = New System.Drawing.Point(497, 411)
        Me.RadButton5.Name = "RadButton5"
        Me.RadButton5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton5.Size = New System.Drawing.Size(109, 31)
        Me.RadButton5.TabIndex = 49
        Me.RadButton5.Text = "جدید"
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Image = My.Resources.Resources.Delete
        Me.BtnDelete.Location = New System.Drawing.Point(612, 411)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnDelete.Size = New System.Drawing.Size(89, 31)
        Me.BtnDelete.TabIndex = 48
        Me.BtnDelete.Text = "حذف"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = My.Resources.Resources.accept
        Me.BtnSave.Location = New System.Drawing.Point(707, 411)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnSave.Size = New System.Drawing.Size(112, 31)
        Me.BtnSave.TabIndex = 47
        Me.BtnSave.Text = "ثبت"
        '
        'Group1
        '
        Me.Group1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Group1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group1.Controls.Add(Me.Panel1)
        Me.Group1.Controls.Add(Me.TxtLname)
        Me.Group1.Controls.Add(Me.Label1)
        Me.Group1.Controls.Add(Me.TxtFname)
        Me.Group1.Controls.Add(Me.Label2)
        Me.Group1.HeaderText = ""
        Me.Group1.Location = New System.Drawing.Point(12, 331)
        Me.Group1.Name = "Group1"
        Me.Group1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Group1.Size = New System.Drawing.Size(807, 74)
        Me.Group1.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Panel1.Controls.Add(Me.TxtPassword)
        Me.Panel1.Controls.Add(Me.TxtUsername)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TxtPasswordRe)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(13, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 66)
        Me.Panel1.TabIndex = 21
        '
        'TxtPassword
        '
        Me.TxtPassword.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtPassword.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPassword.Location = New System.Drawing.Point(310, 36)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPassword.Size = New System.Drawing.Size(126, 21)
        Me.TxtPassword.TabIndex = 18
        '
        'TxtUsername
        '
        Me.TxtUsername.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtUsername.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsername.Location = New System.Drawing.Point(310, 9)
        Me.TxtUsername.Name = "TxtUsername"
        Me.TxtUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtUsername.Size = New System.Drawing.Size(126, 21)
        Me.TxtUsername.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(439, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "نام کاربری :"
        '
        'TxtPasswordRe
        '
        Me.TxtPasswordRe.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtPasswordRe.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPasswordRe.Location = New System.Drawing.Point(19, 35)
        Me.TxtPasswordRe.Name = "TxtPasswordRe"
        Me.TxtPasswordRe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPasswordRe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPasswordRe.Size = New System.Drawing.Size(126, 21)
        Me.TxtPasswordRe.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(439, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(71, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "کلمه عبور :"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(148, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "تکرار کلمه عبور :"
        '
        'TxtLname
        '
        Me.TxtLname.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtLname.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLname.Location = New System.Drawing.Point(578, 39)
        Me.TxtLname.Name = "TxtLname"
        Me.TxtLname.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtLname.Size = New System.Drawing.Size(126, 21)
        Me.TxtLname.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(707, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "خانوادگی :"
        '
        'TxtFname
        '
        Me.TxtFname.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TxtFname.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFname.Location = New System.Drawing.Point(578, 12)
        Me.TxtFname.Name = "TxtFname"
        Me.TxtFname.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtFname.Size = New System.Drawing.Size(126, 21)
        Me.TxtFname.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(707, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "نام :"
        '
        'BtnChangePsssword
        '
        Me.BtnChangePsssword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnChangePsssword.Image = My.Resources.Resources.images
        Me.BtnChangePsssword.Location = New System.Drawing.Point(283, 411)
        Me.BtnChangePsssword.Name = "BtnChangePsssword"
        Me.BtnChangePsssword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnChangePsssword.Size = New System.Drawing.Size(208, 31)
        Me.BtnChangePsssword.TabIndex = 50
        Me.BtnChangePsssword.Text = "تغییر نام کاربری و کلمه عبور"
        '
        'BtnProfile
        '
        Me.BtnProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnProfile.Image = My.Resources.Resources.images__2_
        Me.BtnProfile.Location = New System.Drawing.Point(93, 411)
        Me.BtnProfile.Name = "BtnProfile"
        Me.BtnProfile.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnProfile.Size = New System.Drawing.Size(184, 31)
        Me.BtnProfile.TabIndex = 51
        Me.BtnProfile.Text = "پروفایل و سطح دسترسی"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Location = New System.Drawing.Point(3, 411)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadButton1.Size = New System.Drawing.Size(84, 31)
        Me.RadButton1.TabIndex = 52
        Me.RadButton1.Text = "نقش"
        '
        'FrmPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 454)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.BtnProfile)
        Me.Controls.Add(Me.BtnChangePsssword)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.RadButton5)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GridViewPersonal_Tbl)
        Me.Name = "FrmPersonal"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmPersonal"
        CType(Me.GridViewPersonal_Tbl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPersonal_Tbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TxtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPasswordRe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnChangePsssword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridViewPersonal_Tbl As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadButton5 As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents BtnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents Group1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TxtFname As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtLname As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtUsername As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtPasswordRe As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnChangePsssword As Telerik.WinControls.UI.RadButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnProfile As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
