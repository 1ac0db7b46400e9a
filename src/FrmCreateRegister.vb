Imports Microsoft.VisualBasic.FileIO

Public Class FrmCreateRegister
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        Try
            ' Writes the flag text to final\state.txt under the startup folder; the False argument
            ' replaces any existing content instead of appending.
            Dim str As String = "allow"
            My.Computer.FileSystem.WriteAllText(
                    Application.StartupPath & "\" & "final" & "\" & "state.txt",
                    str, False)

            ' The masked box text is saved unchanged to controlDate.txt, also overwritten. If this
            ' second write fails, state.txt has already been written.
            str = MaskedTextBox1.Text
            My.Computer.FileSystem.WriteAllText(
                   Application.StartupPath & "\" & "final" & "\" & "controlDate.txt",
                   str, False)
            MsgBox("ok")
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try



    End Sub

End Class
