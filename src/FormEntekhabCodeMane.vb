''' <summary>
''' Loads every record from ClsCodeMane_Tbl into a drop-down that shows Mane_Title and holds
''' Code_Mane_ID. Confirming writes the chosen ID to FrmSampashi_Shostesho, sets its Mane_Darad to 1
''' and closes with OK. Exit closes with Cancel and changes nothing there.
''' </summary>
Public Class FormEntekhabCodeMane
    Dim ObjClsCode_Mane_Tbl As New ClsCodeMane_Tbl
    Private Sub FormEntekhabCodeMane_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Get_Code_Mane()
    End Sub

    Private Sub Get_Code_Mane()
        Me.DrpCodeMane.DataSource = ObjClsCode_Mane_Tbl.Fun_CodeMane_Tbl_Select_ALL
        Me.DrpCodeMane.DisplayMember = "Mane_Title"
        Me.DrpCodeMane.ValueMember = "Code_Mane_ID"
        ' Preselects the first row, so SelectedValue already holds an ID if the user confirms
        ' without choosing.
        Me.DrpCodeMane.SelectedIndex = 0
    End Sub

    Private Sub BtnLogin_Click(sender As Object, e As EventArgs) Handles BtnLogin.Click
        FrmSampashi_Shostesho.Code_Mane_ID = Me.DrpCodeMane.SelectedValue
        FrmSampashi_Shostesho.Mane_Darad = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
