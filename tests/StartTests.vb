''' <summary>The start behind the activation check: login, the user's region and zone, the session.</summary>
Public Class StartTests
    Implements IClassFixture(Of Database)

    Public Sub New(db As Database)
    End Sub

    <Fact>
    Public Sub Login_fills_the_session_and_the_status_bar()
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                                       f.TxtUserName.Text = "admin"
                                                       f.TxtPassword.Text = "admin"
                                                       f.BtnLogin.PerformClick()
                                                   End Sub)
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Assert.True(main.Fun_Login())
                   Assert.Equal(120, main.Current_Manategh_ID)
                   Assert.Equal("ALL Area", main.Current_Navahi_title)
                   Assert.Equal(main.Current_Profile_ID, main.My_ACL.Currnent_Profile_ID)
                   Assert.True(main.My_ACL.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.مناطق, MiveRa.ACL.Enum_Command.مشاهده))
                   Assert.Contains("admin", main.RadLabelElement2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Wrong_password_keeps_the_login_window_with_its_message()
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                                       f.TxtUserName.Text = "admin"
                                                       f.TxtPassword.Text = "wrong"
                                                       f.BtnLogin.PerformClick()
                                                       f.BtnExit.PerformClick()
                                                   End Sub)
                   Assert.False(MiveRa.My.MyProject.Forms.FrmBazres.Fun_Login())
                   Assert.Single(Ui.Messages)
               End Sub)
    End Sub
End Class
