' Returns all rows of Gajet_Tbl as a DataTable. The instance's connection is opened for the call
' and closed again in Finally.
Imports System.Data.SqlClient

Public Class ClsGajet_Tbl
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter

#Region "Function and Sub for Select Insert Update Delete With Default Key"

    Public Function Fun_Gajet_Tbl_Select_ALL() As DataTable
        Dim DTable_Fun_Gajet_Tbl_Select_ALL As New DataTable
        Try
            ' A fresh command is created here, so nothing left on Cmd by earlier use reaches this
            ' query.
            Cmd = New SqlClient.SqlCommand
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "select * from Gajet_Tbl"

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_Gajet_Tbl_Select_ALL)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_Gajet_Tbl_Select_ALL)
        Catch ex As Exception
            ' The caller receives only Err.Number as the message of a new Exception; Finally still
            ' closes the connection before this exception leaves the method.
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function
#End Region
End Class
