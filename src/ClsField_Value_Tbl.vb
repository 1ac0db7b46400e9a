' Reads the Value column of Field_Value_Tbl for one Archive_ID and Faaliyat_Fields_ID pair and
' returns the rows as a DataTable. The connection is opened for each call and closed in Finally.
Imports System.Data.SqlClient

Public Class ClsField_Value_Tbl
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter
    Public Function Sub_Field_Value_Tbl_GetValue(ByVal Archive_ID As System.Guid, ByVal Faaliyat_Fields_ID As Integer) As DataTable
        Dim DTable_Field_Value_Tbl_GetValue As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT Value FROM Field_Value_Tbl WHERE Archive_ID=@Archive_ID AND Faaliyat_Fields_ID=@Faaliyat_Fields_ID"
            Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Field_Value_Tbl_GetValue)

            ' Finally runs before this Return hands back the table, so the connection is closed on
            ' both success and failure; failures surface as a new Exception carrying Err.Number.
            Return (DTable_Field_Value_Tbl_GetValue)
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

End Class
