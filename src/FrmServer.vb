' Loads the saved server settings into the form when it opens, lets the user edit them, and on OK
' writes them back and closes. The connection type chosen decides whether the username and
' password boxes can be edited. The test button opens a connection built by
' ClsConnectionString.MyConnection(), which is called with no arguments, so the form's unsaved
' edits are not passed to it.
Imports System.Data.SqlClient
Imports Telerik.WinControls

Public Class FrmServer
    Private Sub FrmActive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objSetting As New Settings
        cmbServer.Text = objSetting.ServerName
        cmbType.Text = objSetting.ConnectionType
        cmbDatabase.Text = objSetting.DatabaseName
        txtUsername.Text = objSetting.DatabaseUsername
        txtPassword.Text = objSetting.DataBasePassword
        ' TypeSystem holds an item index stored as text; CInt turns it back into a position in
        ' cmdTypeSystem, so a stored value outside the item range throws here.
        cmdTypeSystem.Text = cmdTypeSystem.Items.Item(CInt(objSetting.TypeSystem)).Text
        ' The Windows option disables the credential boxes; cmbType_SelectedIndexChanged applies
        ' the same rule so loading and later changes agree.
        If cmbType.Text = "ویندوز" Then
            txtUsername.Enabled = False
            txtPassword.Enabled = False
        Else
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        End If
    End Sub


    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles cmbType.SelectedIndexChanged
        If cmbType.Text = "ویندوز" Then
            txtUsername.Enabled = False
            txtPassword.Enabled = False
        Else
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        End If
    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box acts as OK, saving the settings and closing the form.
            btnOk.PerformClick()
        End If
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

#Region "ثبت تنظیمات سرور"
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim objSetting As New Settings
        objSetting.ServerName = cmbServer.Text
        objSetting.ConnectionType = cmbType.Text
        objSetting.DatabaseName = cmbDatabase.Text
        objSetting.DatabaseUsername = txtUsername.Text
        objSetting.DataBasePassword = txtPassword.Text
        ' Stored as the index string, e.g. the third item becomes "2", which the load handler
        ' converts back with CInt.
        objSetting.TypeSystem = CStr(cmdTypeSystem.SelectedIndex)
        objSetting.Save()
        MsgBox("تنظیمات سرور با موفقیت در بانک ثبت شد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "تنظیمات سرور")
        Me.Close()
    End Sub
#End Region

#Region "تست اتصال"
    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTest.Click
        Dim cnn As New SqlConnection(ClsConnectionString.MyConnection())
        Try
            cnn.Open()
            MsgBox("اتصال صحیح می باشد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
            cnn.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            ' Closes only when the failure came after Open had succeeded.
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub
#End Region

End Class
