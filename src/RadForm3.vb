''' <summary>
''' Refreshes the Vista_Tag stored on each record that the stored procedure
''' select_all_dasturkar_koli returns, when Button1 is clicked. Get_dasturat_list loads that list,
''' then for each row calls Get_Vista_Tag to find the tag for the row's PM_Code in Vista_Tag_Tbl. It
''' then calls Update_vista_tag to write that tag into Dastour_Tbl by Dastour_ID. Every method opens
''' and closes its own connection, and no transaction spans the loop. A failure in either helper is
''' rethrown into the loop's handler, which stops the run with rows already written left in place.
''' </summary>
Public Class RadForm3

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Get_dasturat_list()
    End Sub
    Private Sub Get_dasturat_list()
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Dta As New SqlClient.SqlDataAdapter
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Conn
            Cmd.CommandText = "select_all_dasturkar_koli"
            Dta.SelectCommand = Cmd
            Dta.SelectCommand.ExecuteNonQuery()
            Dta.Fill(DT)
            ' The list connection is closed before the loop, so it is not held open while each
            ' helper opens its own connection per row; the Finally block only closes it again if
            ' it is still open.
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            Dim Dastour_ID As Guid
            Dim PM_Code As String
            Dim Vista_Tag As String
            For i = 0 To DT.Rows.Count - 1
                ' The column value must be a uniqueidentifier; a DBNull or other type throws here
                ' and ends the whole run at this row.
                Dastour_ID = DT.Rows(i).Item("Dastour_ID")
                ' A DBNull PM_Code cannot be converted to String and throws, ending the run like
                ' any other error.
                PM_Code = DT.Rows(i).Item("PM_Code")
                ' When no tag matches, this is an empty string, so the update below overwrites the
                ' record's tag with an empty value.
                Vista_Tag = Get_Vista_Tag(PM_Code)
                Update_vista_tag(Dastour_ID, Vista_Tag)
            Next
            ' This is reached only when every row succeeded, because both helpers pass their errors
            ' on to the handler below.
            MsgBox("به روزرسانی رکورد ها با موفقیت انجام شد")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    Function Get_Vista_Tag(ByVal PM_Code As String) As String
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Dta As New SqlClient.SqlDataAdapter
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            Cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Dta.SelectCommand = Cmd
            Dta.SelectCommand.ExecuteNonQuery()
            Dta.Fill(DT)
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            ' Only the first matching row is used when several rows share a PM_Code; zero rows
            ' yields an empty string.
            If DT.Rows.Count > 0 Then
                Return DT.Rows(0).Item(0).ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            ' Throw rethrows the original exception, so the caller's handler shows its message and
            ' the loop stops.
            Throw
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Function
    Sub Update_vista_tag(ByVal Dastour_ID As Guid, ByVal Vista_Tag As String)
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Dta As New SqlClient.SqlDataAdapter
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            Cmd.CommandText = "update Dastour_Tbl set Vista_Tag=@Vista_Tag where Dastour_ID=@Dastour_ID"
            Cmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            Cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            ' A Dastour_ID with no matching row updates nothing and raises no error.
            Cmd.ExecuteNonQuery()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        Catch ex As Exception
            Throw
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
End Class
