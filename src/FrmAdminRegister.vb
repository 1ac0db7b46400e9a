''' <summary>
''' Saves the masked expiry date and the fixed state "allow" as text files in the final folder
''' beside the executable, then reads both back into an information box; the second button only
''' shows them.
''' </summary>
Public Class FrmAdminRegister
    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Try
            Dim r As String
            Dim contend As String
            r = MskExpireDate.Text
            ' Passing False overwrites any previous date, storing the masked text exactly as typed
            ' and never parsing it.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\final\controlDate.dll", r, False)
            contend = "allow"
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\final\state.dll", contend, False)
            Read_info()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Read_info()
    End Sub
    Private Sub Read_info()
        Dim Date1 As String

        Date1 = ""
        ' ReadAllText throws if the file is missing, and only the save handler catches that.
        Date1 += My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\final\controlDate.dll")
        Dim Date2 As String
        ' The four trailing spaces only pad the date in the message.
        Date2 = Date1 + "    "


        Dim state As String
        state = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\final\state.dll")
        Dim registry_allow As String
        registry_allow = ""
        registry_allow += state

        MsgBox("state : " & registry_allow & vbNewLine & "Ex date : " & Date2, MsgBoxStyle.Information, "لایسنس")
    End Sub
End Class
