''' <summary>
''' The login rules of ACL and the access check, against the database script on the SQL Server
''' stand-in, with users made by the program's own classes.
''' </summary>
Public Class LoginTests
    Implements IClassFixture(Of Database)
    Private ReadOnly Db As Database

    Public Sub New(db As Database)
        Me.Db = db
    End Sub

    Private Function New_User(name As String, active As Boolean) As Integer
        Dim p As New MiveRa.ClsPersonal_Tbl With {.Fname = "ف", .Lname = "ل", .Username = name, .Password = "pw", .Vaziyat = active, .Rahnamaye_ramze_obur = ""}
        p.Sub_Personal_Tbl_Insert()
        Dim id As Integer = Db.Query("select Personal_ID from Personal_Tbl where Username=@p0", name).Rows(0)(0)
        Call New MiveRa.ClsProfile().Fun_Profile_Tbl_Insert(id, 1, 1)
        Return id
    End Function


    <Fact>
    Public Sub Admin_logs_in_with_one_profile()
        Dim acl As New MiveRa.ACL With {.Username = "admin", .Password = "admin"}
        Assert.True(acl.Login())
        Assert.True(acl.Currnent_Personal_ID > 0)
        Assert.False(acl.Go_SwitchPage)
    End Sub

    <Fact>
    Public Sub Wrong_password_is_counted_up_to_lock_out()
        New_User("lock1", True)
        Dim said As New List(Of String)
        For i = 1 To 3
            Dim bad As New MiveRa.ACL With {.Username = "lock1", .Password = "bad"}
            Assert.False(bad.Login())
            said.Add(bad.Message)
        Next
        Assert.Equal(Wrong, said(0))
        Assert.Equal(Wrong, said(1))
        Assert.Contains("مسدود", said(2))
        Assert.True(CBool(Db.Query("select IsLockedOut from Personal_Tbl where Username='lock1'").Rows(0)(0)))
        Dim acl As New MiveRa.ACL With {.Username = "lock1", .Password = "pw"}
        Assert.False(acl.Login())
        Assert.Contains("مسدود", acl.Message)

        ' A right password in between starts the count again: two more wrong tries do not lock.
        New_User("lock2", True)
        For Each pass In {"bad", "bad", "pw", "bad", "bad"}
            acl = New MiveRa.ACL With {.Username = "lock2", .Password = pass}
            Assert.Equal(pass = "pw", acl.Login())
        Next
        Assert.Equal(Wrong, acl.Message)
        Assert.False(CBool(Db.Query("select IsLockedOut from Personal_Tbl where Username='lock2'").Rows(0)(0)))
    End Sub

    Private Const Wrong As String = "نام کاربری یا کلمه عبور اشتباه است"

    ''' <summary>The login window shows why an unknown user name is refused.</summary>
    <Fact>
    Public Sub Unknown_user_is_told_in_the_login_window()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim f = MiveRa.My.MyProject.Forms.FrmLogin
                   f.Show()
                   f.TxtUserName.Text = "nobody"
                   f.TxtPassword.Text = "pw"
                   f.BtnLogin.PerformClick()
                   f.Close()
                   f.Dispose()
               End Sub)
        Assert.Equal({Wrong}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub Inactive_user_is_refused()
        New_User("off1", False)
        Dim acl As New MiveRa.ACL With {.Username = "off1", .Password = "pw"}
        Assert.False(acl.Login())
        Assert.Contains("فعال نشده", acl.Message)
    End Sub

    <Fact>
    Public Sub Several_profiles_go_to_the_switch()
        Dim id = New_User("multi1", True)
        Call New MiveRa.ClsProfile().Fun_Profile_Tbl_Insert(id, 1, 1)
        Dim acl As New MiveRa.ACL With {.Username = "multi1", .Password = "pw"}
        Assert.True(acl.Login())
        Assert.True(acl.Go_SwitchPage)
    End Sub

    <Fact>
    Public Sub Access_check_allows_the_admin_and_denies_a_profile_without_rights()
        Dim admin As New MiveRa.ACL With {.Currnent_Profile_ID = 1}
        Assert.True(admin.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.مناطق, MiveRa.ACL.Enum_Command.مشاهده))
        New_User("norights1", True)
        Dim profile As Integer = Db.Query("select max(Profile_ID) from Profile_Tbl").Rows(0)(0)
        Dim user As New MiveRa.ACL With {.Currnent_Profile_ID = profile}
        Assert.False(user.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.مناطق, MiveRa.ACL.Enum_Command.مشاهده))
    End Sub
End Class
