' Runs the login dialog: it loads a remembered username and password, checks the typed credentials
' through the ACL class, and hands the logged-in user's data to FrmBazres before closing with an
' OK result. Remembered credentials live in the per-user VB settings store under one app and
' section. The password is wrapped with DPAPI for the current Windows user and Base64-encoded by
' ProtectPassword, and UnprotectPassword reverses that. Load, the login button and the Remember Me
' toggle all read or write those same two keys, "us" and "ps".
Imports Vista_DataBase
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Text
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Vista_SmartForms


Public Class FrmLogin
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub FrmLogin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Dim Set_Class As New Settings
            Me.RadLabelElement_Version.Text = Set_Class.version
            Dim us As String = GetSetting("Vista_proj_1", "MySettings", "us", "")
            ' The stored password is unwrapped here, so the text box receives plain text. An empty
            ' or missing key yields an empty string.
            Dim pas As String = UnprotectPassword(GetSetting("Vista_proj_1", "MySettings", "ps", ""))

            ' The boxes are filled only when a username was stored. A stored password with no
            ' username is ignored.
            If us <> "" Then
                TxtUserName.Text = us
                TxtPassword.Text = pas
                ' Setting Checked raises ToggleStateChanged, which saves the boxes again. Because
                ' the boxes are already filled, it writes back the same username and a freshly
                ' protected password.
                ChkRememberMe.Checked = True

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Empty input returns an empty string instead of protected bytes, so saving an empty box
    ''' clears the stored value. Only the same Windows user can later unprotect the result.
    ''' </summary>
    Private Shared Function ProtectPassword(ByVal plain As String) As String
        If String.IsNullOrEmpty(plain) Then Return ""
        Dim data As Byte() = Encoding.UTF8.GetBytes(plain)
        Return Convert.ToBase64String(ProtectedData.Protect(data, Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' If the stored text is not valid Base64, or DPAPI cannot decrypt it, the text is returned
    ''' unchanged. For example, "abc!" fails Base64 parsing on "!" and comes back as "abc!".
    ''' </summary>
    Private Shared Function UnprotectPassword(ByVal stored As String) As String
        If String.IsNullOrEmpty(stored) Then Return ""
        Try
            Dim data As Byte() = ProtectedData.Unprotect(Convert.FromBase64String(stored), Nothing, DataProtectionScope.CurrentUser)
            Return Encoding.UTF8.GetString(data)
        Catch ex As FormatException
            Return stored
        Catch ex As CryptographicException
            Return stored
        End Try
    End Function

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Try


            ' The credentials are saved before the login attempt, so they are kept even when Login
            ' fails.
            If ChkRememberMe.Checked = True Then
                SaveSetting("Vista_proj_1", "MySettings", "us", TxtUserName.Text)
                SaveSetting("Vista_proj_1", "MySettings", "ps", ProtectPassword(TxtPassword.Text))
            End If
            Dim User_ACL As New ACL

            User_ACL.Username = TxtUserName.Text
            User_ACL.Password = TxtPassword.Text
            ' The ribbon layout is applied before Login and regardless of its outcome. TypeSystem
            ' 0 shows these elements and 1 collapses them and changes the caption text. Any other
            ' value leaves them as they were.
            Dim local_setting As New Settings
            If local_setting.TypeSystem = 0 Then
                MiveRa.FrmBazres.RadButtonElement32.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement41.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement33.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.InfoPipe.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement30.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement34.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement42.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement31.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RibbonTab4.Visibility = Telerik.WinControls.ElementVisibility.Visible
                MiveRa.FrmBazres.RadButtonElement2.Text = "تاریخچه منهول"
                MiveRa.FrmBazres.RadButtonElement2.ToolTipText = "تاریخچه منهول"
            ElseIf local_setting.TypeSystem = 1 Then
                MiveRa.FrmBazres.RadButtonElement32.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement41.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement33.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.InfoPipe.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement30.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement34.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement42.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement31.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RibbonTab4.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                MiveRa.FrmBazres.RadButtonElement2.Text = "تاریخچه شیر"
                MiveRa.FrmBazres.RadButtonElement2.ToolTipText = "تاریخچه شیر"
            End If

            ' On success, the personal ID and the Go_SwitchPage flag are copied into FrmBazres,
            ' and DialogResult OK ends the modal dialog. On failure, the ACL message is shown and
            ' the form stays open.
            If User_ACL.Login() = True Then

                MiveRa.FrmBazres.Current_Personal_ID = User_ACL.Currnent_Personal_ID
                MiveRa.FrmBazres.Has_Multi_Navahi = User_ACL.Go_SwitchPage
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Else
                MsgBox(User_ACL.Message, MsgBoxStyle.Exclamation, "احراز هویت")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Checking the box saves the current boxes at once. Unchecking writes empty strings to both
    ''' keys, so the next Load finds no username and fills nothing.
    ''' </summary>
    Private Sub ChkRememberMe_ToggleStateChanged(sender As System.Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles ChkRememberMe.ToggleStateChanged
        Try
            If ChkRememberMe.Checked = True Then
                SaveSetting("Vista_proj_1", "MySettings", "us", TxtUserName.Text)
                SaveSetting("Vista_proj_1", "MySettings", "ps", ProtectPassword(TxtPassword.Text))
            Else
                SaveSetting("Vista_proj_1", "MySettings", "us", "")
                SaveSetting("Vista_proj_1", "MySettings", "ps", "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click


        Try
            ' This only reports the row count returned by the select-all call, and shows any error
            ' text in a message box.
            Dim Class_Mantaghe As New ClsManategh_Tbl
            Dim DT As New DataTable
            DT = Class_Mantaghe.Fun_Mantaghe_Tbl_Select_ALL
            MsgBox("DT.ROWS.COUNT : " & DT.Rows.Count)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub RadButton2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub RadButton3_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' These only fill the boxes with fixed values. Logging in still needs the login button.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        TxtUserName.Text = "tester01"
        TxtPassword.Text = "<password>"
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        TxtUserName.Text = "demo_admin"
        TxtPassword.Text = "<password>"

    End Sub

    Private Sub RadButtonElement1_Click(sender As System.Object, e As System.EventArgs) Handles RadButtonElement1.Click


        ' The server form opens modally, and this dialog waits until it closes.
        FrmServer.ShowDialog()

    End Sub
End Class
