''' <summary>
''' Backs up and restores the program's SQL Server database, and hands package import to FrmExport.
''' The backup and restore buttons both choose a file, then call Run_Backup_Restore with a BACKUP or
''' RESTORE statement and a success message and title. That method reads the database name from the
''' program's connection string and runs the statement from master. Two further handlers, which have
''' no Handles clause, attach or detach database files through system procedures.
''' </summary>
Public Class FrmSync

    ''' <summary>
    ''' Imports a package's bank and files: the user picks it in FrmExport's import, which does the rest.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FrmExport.BtnImport_Click(sender, e)
        ' Disposing the default instance means the next use of FrmExport gets a fresh form.
        FrmExport.Dispose()
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The attach runs from master, because the database being attached doesn't exist yet.
        Dim myconstring As String = "Data Source=.\SQLEXPRESS;Initial Catalog=master;Integrated Security=True;User Instance=True"
        Dim myConnection As New SqlClient.SqlConnection(myconstring)
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim sMyDatabaseName As String = "vista_db2"
        Dim sDatabaseFilename As String
        Dim sDatabaseLogFilename As String
        sDatabaseFilename = "F:\0_Vista Project\Vista 1394_05_18\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2.mdf"
        sDatabaseLogFilename = "F:\0_Vista Project\Vista 1394_05_18\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank\vista_db2_log.LDF"

        myCommand.CommandText = "EXEC sp_attach_db '" & sMyDatabaseName & "', " & " '" & sDatabaseFilename & "', " & "'" & sDatabaseLogFilename & "' "
        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            myCommand.Dispose()
            myConnection.Dispose()
        End Try
    End Sub

    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The connection itself attaches the file on a user instance before the detach command
        ' runs.
        Dim myconstring As String = "Data Source=.\sqlexpress;AttachDbFilename= D:\vista_db2.mdf;Integrated Security=True;User Instance=True"
        Dim myConnection As New SqlClient.SqlConnection(myconstring)
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim sDatabasefilename As String = "D:\vista_db2.mdf"


        myCommand.CommandText = "sys.sp_detach_db '" & sDatabasefilename & "'"
        myConnection.Open()
        myCommand.ExecuteNonQuery()
        myCommand.Dispose()
        myConnection.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        ' Cancelling the dialog returns before any SQL runs.
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Run_Backup_Restore("BACKUP DATABASE @Database TO DISK = @File", SaveFileDialog1.FileName, "پشتیبان گیری اطلاعات با موفقیت انجام شد", "پشتیبان گیری")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The program's open (pooled) connections hold the database; they are closed first.
        SqlClient.SqlConnection.ClearAllPools()
        ' WITH REPLACE lets the backup overwrite the existing database, even one that differs from
        ' it.
        Run_Backup_Restore("RESTORE DATABASE @Database FROM DISK = @File WITH REPLACE", OpenFileDialog1.FileName, "بازیابی اطلاعات با موفقیت انجام شد", "بازیابی")
    End Sub

    ''' <summary>
    ''' Backs up or restores the settings' database from master, the database and the file given as
    ''' parameters.
    ''' </summary>
    Private Sub Run_Backup_Restore(ByVal Sql As String, ByVal FileName As String, ByVal Message As String, ByVal Title As String)
        Try
            ' The Initial Catalog of the program's connection names the database to back up or
            ' restore. The connection is then pointed at master, so it doesn't itself hold that
            ' database open during a restore.
            Dim Builder As New SqlClient.SqlConnectionStringBuilder(ClsConnectionString.MyConnection)
            Dim Database As String = Builder.InitialCatalog
            Builder.InitialCatalog = "master"
            Using Con As New SqlClient.SqlConnection(Builder.ConnectionString)
                Dim Cmd As New SqlClient.SqlCommand(Sql, Con)
                ' The name and path are sent as parameters, not spliced into the text; BACKUP and
                ' RESTORE accept variables for both.
                Cmd.Parameters.Add("@Database", SqlDbType.NVarChar).Value = Database
                Cmd.Parameters.Add("@File", SqlDbType.NVarChar).Value = FileName
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
            ' This is reached only if the statement completed without an exception.
            MsgBox(Message, MsgBoxStyle.Information, Title)
        Catch ex As Exception
            ' Any failure, from building the connection to running the statement, ends here as a
            ' message box and isn't rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
