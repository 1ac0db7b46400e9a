Imports System.Data
Imports System.Data.SqlClient
Public Class Class1
    Sub sele()

        Dim Con As New SqlConnection("Data Source=.\SQLEXPRESS;AttachDbFilename=F:\0_Vista Project\Vista 1394_05_27\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2.mdf;Integrated Security=True;User Instance=True")
         Dim Cmd As New SqlCommand()
        Dim Adap As New SqlDataAdapter()
        Dim DT As New DataTable()

        Con.Open()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Con
        Cmd.CommandText = "SELECT * FROM Faaliyat_Tbl"
        Adap.SelectCommand = Cmd

        Adap.SelectCommand.ExecuteNonQuery()
        Adap.Fill(DT)

        If Con.State = ConnectionState.Open Then
            Con.Close()
        End If
        Con.Dispose()
        Cmd.Dispose()
        Adap.Dispose()
        DT.Dispose()
    End Sub
End Class
