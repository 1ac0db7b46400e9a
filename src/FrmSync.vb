Public Class FrmSync

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click

    End Sub

    ''' <summary>
    ''' No Handles clause, so this runs only if wired to an event elsewhere.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' User Instance=True connects to a separate per-user SQL Server Express instance, so the
        ' attach happens there.
        Dim myconstring As String = "Data Source=.\SQLEXPRESS;AttachDbFilename=F:\0_Vista Project\Vista 1394_05_18\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2.mdf;Integrated Security=True;User Instance=True"
        Dim myConnection As New SqlClient.SqlConnection(myconstring)
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim sMyDatabaseName As String = "vista_db2"
        Dim sDatabaseFilename As String
        Dim sDatabaseLogFilename As String
        sDatabaseFilename = "F:\0_Vista Project\Vista 1394_05_18\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2.mdf"
        sDatabaseLogFilename = "F:\0_Vista Project\Vista 1394_05_18\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2_log.LDF"

        ' sp_attach_db takes the database name first, then the data file, then the log file, so
        ' the quoted arguments must keep this order.
        myCommand.CommandText = "EXEC sp_attach_db '" & sMyDatabaseName & "', " & " '" & sDatabaseFilename & "', " & "'" & sDatabaseLogFilename & "' "
        myConnection.Open()
        myCommand.ExecuteNonQuery()
        myCommand.Dispose()
        myConnection.Dispose()
    End Sub

    ''' <summary>
    ''' No Handles clause, so this runs only if wired to an event elsewhere.
    ''' </summary>
    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myconstring As String = "Data Source=.\sqlexpress;AttachDbFilename= D:\vista_db2.mdf;Integrated Security=True;User Instance=True"
        Dim myConnection As New SqlClient.SqlConnection(myconstring)
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim sDatabasefilename As String = "D:\vista_db2.mdf"


        ' sp_detach_db receives this quoted value as the database name.
        myCommand.CommandText = "sys.sp_detach_db '" & sDatabasefilename & "'"
        myConnection.Open()
        myCommand.ExecuteNonQuery()
        myCommand.Dispose()
        myConnection.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
