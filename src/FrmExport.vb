' Moves data between this program's SQL Server database and encrypted, zipped package files, as a
' form with export and import buttons. Each export zips a folder, renames the zip, asks for a
' destination folder, encrypts it there under a name ending in a Persian-calendar date from
' Create_Date_Export, then clears its scratch folder. Each import decrypts a chosen package into
' the scratch folder, unzips it, and hands the Access .mdb inside to a merge routine. The merge
' routine reads the .mdb through OleDb and writes to the server, updating or inserting by key, or
' inserting only. Every handler rebuilds and reuses the same "temp_export_import" folder under the
' program's startup path, so two handlers cannot safely run at once.
Imports System.IO.Compression

Public Class FrmExport
    ''' <summary>
    ''' One calendar instance for the form, read by Create_Date_Export each time an export file name
    ''' is built.
    ''' </summary>
    Dim objPersian As System.Globalization.PersianCalendar = New System.Globalization.PersianCalendar()
    Dim trd As Threading.Thread

    ''' <summary>
    ''' Exports everything under File_Send_Server as one encrypted package, then empties
    ''' File_Send_Server, but only after the encryption succeeds. If the folder dialog is cancelled
    ''' or encryption throws, File_Send_Server keeps its contents and the scratch folder is left
    ''' behind; the next run deletes that folder before starting again.
    ''' </summary>
    Private Sub BtnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExport.Click
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            System.Threading.Thread.Sleep(1000)

            ' Starts from an empty scratch folder so that leftover files from an earlier import or
            ' an interrupted export cannot end up in this package.
            If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")

            Dim Folder_Send_Server As String = Application.StartupPath & "\File_Send_Server"
            Dim Folder_Send_Server_ZIP As String = Application.StartupPath & "\temp_export_import\vista.zip"
            If System.IO.File.Exists(Application.StartupPath & "\temp_export_import\vista.zip") = True Then System.IO.File.Delete(Application.StartupPath & "\temp_export_import\vista.zip")
            If System.IO.File.Exists(Application.StartupPath & "\temp_export_import\vista.Export") = True Then System.IO.File.Delete(Application.StartupPath & "\temp_export_import\vista.Export")
            ' CreateFromDirectory throws if the target zip already exists, which is why any old
            ' vista.zip is removed first. The zip holds File_Send_Server's contents, including its
            ' subfolders.
            ZipFile.CreateFromDirectory(Folder_Send_Server, Folder_Send_Server_ZIP)

            ' The zip is renamed before the user picks a folder, so a cancel at the next step
            ' leaves vista.Export in the scratch folder, not vista.zip.
            System.IO.File.Move(Application.StartupPath & "\temp_export_import\vista.zip", Application.StartupPath & "\temp_export_import\vista.Export")

            ' Any result other than OK, such as Cancel or closing the dialog, ends the export here
            ' and restores the cursor.
            If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            System.IO.File.Move(Application.StartupPath & "\temp_export_import\vista.Export", Application.StartupPath & "\temp_export_import\vista.Export")

            ' Encrypt reads the plain package from scratch and writes the encrypted copy straight
            ' into the chosen folder. The pass string must match the one used in the import
            ' handlers, or their Decrypt calls cannot read this file. A failure shows its message
            ' and returns before any cleanup, so File_Send_Server is not emptied.
            Try
                Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                ' The output name is "vista", then the date string, then ".Export", for example
                ' vista plus 1402_07_03 gives vista1402_07_03.Export. A second export on the same
                ' day to the same folder produces the same name.
                encryption.Encrypt(Application.StartupPath & "\temp_export_import\vista.Export", FolderBrowserDialog1.SelectedPath & "\vista" & Create_Date_Export() & ".Export")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End Try

            ' Cleanup runs only after a successful encryption. File_Send_Server is deleted with
            ' its contents and then recreated empty, so files already packaged are not exported
            ' again. The scratch folder is recreated so that later handlers find it in place.
            System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            System.IO.Directory.Delete(Application.StartupPath & "\File_Send_Server", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\File_Send_Server")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("خروجی سازی اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, "خروجی سازی")

            ' Opens Windows Explorer on the destination folder so the user can see the new file.
            Process.Start("explorer.exe", FolderBrowserDialog1.SelectedPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Create Date Persian
    ''' </summary>
    ''' <returns>Create Date Persian </returns>
    ''' <remarks></remarks>
    Public Function Create_Date_Export() As String
        ' Builds a Persian-calendar date for today as year_month_day, padding month and day to two
        ' digits. For example, month 7 becomes "07" and day 12 stays "12", so the result is the
        ' year followed by "_07_12". The parts are joined with underscores rather than slashes, so
        ' the result can be used directly in a file name. If anything throws, the message is shown
        ' and the function returns Nothing. In the export handlers' concatenation that Nothing
        ' adds no text, so the file name becomes plain "vista.Export" or "vistaTagExport.Export".
        Try
            Dim str_day As String
            Dim str_month As String
            Dim str_year As String
            Dim str_date_all As String

            ' Integer results are assigned to String variables through implicit conversion, which
            ' is why the length checks below work on text.
            str_year = objPersian.GetYear(Now.Date)

            str_month = objPersian.GetMonth(Now.Date)
            ' The padding keeps the parts at a fixed width, so file names sort in date order as
            ' text. Years need no padding.
            If str_month.ToString.Length < 2 Then
                str_month = "0" & str_month
            End If
            str_day = objPersian.GetDayOfMonth(Now.Date)
            If str_day.ToString.Length < 2 Then
                str_day = "0" & str_day
            End If

            str_date_all = str_year & "_" & str_month & "_" & str_day
            Return str_date_all
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Imports an outer package whose zip holds one or more inner encrypted packages. Each inner
    ''' package is decrypted, unzipped, has its .jpg files copied to the server files folder, and
    ''' then has its ExportVista.mdb merged into four server tables. An unzip failure in one inner
    ''' package skips only that package. Any other exception ends the whole import with a generic
    ''' error message, and files already copied or tables already merged stay as they are.
    ''' </summary>
    Friend Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            ' The server's file storage root is read from the per-user VB settings store under
            ' this application name, section and key. The .jpg files below are copied into its
            ' "Files" subfolder.
            Dim Folder_Save_Server As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")
            ' Only the "import" subfolder is reset here. The rest of the scratch folder is kept,
            ' so an import does not wipe a pending export.
            If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import\import") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import")
            If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Cursor = Windows.Forms.Cursors.WaitCursor
            ' A Decrypt failure is reported but does not stop the handler. The ExtractToDirectory
            ' call that follows then works on whatever im.vista exists; if none does, it throws
            ' and the outer handler reports the generic error.
            Try
                Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                encryption.Decrypt(OpenFileDialog1.FileName, Application.StartupPath & "\temp_export_import\import\im.vista")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Dim Folder_Save_ZIP As String = Application.StartupPath & "\temp_export_import\import\im.vista"
            Dim Folder_Save As String = Application.StartupPath & "\temp_export_import\import\"
            ' Extracts the decrypted outer zip into the import folder itself. The loop below
            ' treats every top-level file found there as an inner package.
            ZipFile.ExtractToDirectory(Folder_Save_ZIP, Folder_Save)

            ' im.vista is deleted before the folder is listed, so it is not picked up by the loop
            ' as one of the inner packages.
            System.IO.File.Delete(Application.StartupPath & "\temp_export_import\import\im.vista")

            Dim dirInfo As System.IO.DirectoryInfo
            Dim childFileInfo As System.IO.FileInfo
            Dim arrFS As System.IO.FileInfo()
            dirInfo = New System.IO.DirectoryInfo(Application.StartupPath & "\temp_export_import\import\")
            ' GetFiles is not recursive, so only files at the top level of the import folder are
            ' processed; subfolders that came out of the outer zip are ignored.
            arrFS = dirInfo.GetFiles()
            For Each childFileInfo In arrFS

                ' The "File" work folder is rebuilt for each inner package. ExtractToDirectory
                ' throws when a file it would write already exists, so keeping the previous
                ' package's files would make the next extraction fail.
                If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import\import\File") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import\File", True)
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import\File")

                Try
                    Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                    Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                    ' Each inner package is decrypted with the same pass string as the outer one.
                    encryption.Decrypt(childFileInfo.FullName, Application.StartupPath & "\temp_export_import\import\File\im.vista")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                Dim Folder_Save_ZIP_File As String = Application.StartupPath & "\temp_export_import\import\File\im.vista"
                Dim Folder_Save_File As String = Application.StartupPath & "\temp_export_import\import\File\"
                Try
                    ' On a failed extraction the message is shown, the decrypted file is removed,
                    ' and Continue For moves on to the next package. Its partly filled File folder
                    ' is cleared at the start of the next pass or when the whole import folder is
                    ' deleted at the end.
                    ZipFile.ExtractToDirectory(Folder_Save_ZIP_File, Folder_Save_File)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    System.IO.File.Delete(Application.StartupPath & "\temp_export_import\import\File\im.vista")
                    Continue For
                End Try

                System.IO.File.Delete(Application.StartupPath & "\temp_export_import\import\File\im.vista")

                Dim dirInfo_file As System.IO.DirectoryInfo
                Dim childFileInfo_file As System.IO.FileInfo
                Dim arrFS_file As System.IO.FileInfo()
                ' Each inner package must contain a "File" subfolder; if it does not, GetFiles
                ' throws and the outer handler ends the whole import.
                dirInfo_file = New System.IO.DirectoryInfo(Application.StartupPath & "\temp_export_import\import\File\File\")
                arrFS_file = dirInfo_file.GetFiles()
                For Each childFileInfo_file In arrFS_file
                    ' Extension is compared case-sensitively, so only lower-case ".jpg" files are
                    ' copied; ".JPG" or ".jpeg" files are skipped. Copies overwrite server files
                    ' with the same name.
                    If childFileInfo_file.Extension = ".jpg" Then
                        Dim New_Name_File As String = childFileInfo_file.Name
                        System.IO.File.Copy(childFileInfo_file.FullName, Folder_Save_Server & "\Files\" & New_Name_File, True)
                    End If
                Next

                ' The merges run in this order, all against the same .mdb. Field_Value_Tbl and
                ' File_Sampashi_Shostesho_TBL rows carry an Archive_ID, so Insert_Archive_tbl runs
                ' before them and its archive row is on the server before the rows that point to
                ' it are written.
                Update_Dastour_tbl(Application.StartupPath & "\temp_export_import\import\File\Bank\ExportVista.mdb")
                Insert_Archive_tbl(Application.StartupPath & "\temp_export_import\import\File\Bank\ExportVista.mdb")
                Insert_Field_Value_Tbl(Application.StartupPath & "\temp_export_import\import\File\Bank\ExportVista.mdb")
                Insert_File_Sampashi_Shostesho_TBL(Application.StartupPath & "\temp_export_import\import\File\Bank\ExportVista.mdb")

                ' Removing the work folder after each package leaves it empty for the next pass.
                System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import\File\", True)

10:
            Next
            ' Deleting the import folder also removes the inner package files that were just
            ' processed.
            System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import\", True)

            Cursor = Windows.Forms.Cursors.Default
            MsgBox("بارگیری اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, "بارگیری")

        Catch ex As Exception
            ' The exception text is not shown here, only a fixed failure message, so the cause is
            ' not visible to the user.
            MsgBox("بروز مشکل هنگام بارگیری اطلاعات")
        End Try
    End Sub
    ''' <summary>
    ''' Reads Dastour_Tbl from the package's .mdb and applies only its first row to the server. That
    ''' row's Dastour_ID picks the server row, which gets Vaziyat set to 2 and the package's
    ''' Mane_Darad and Code_Mane_ID copied in. An empty table makes no server change, and rows after
    ''' the first are not applied.
    ''' </summary>
    Private Sub Update_Dastour_tbl(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter
        Dim blTransaction As Boolean = False
        Conn.Open()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        CmdSyn.CommandText = "SELECT * FROM Dastour_Tbl"
        DASyn.SelectCommand = CmdSyn
        ' Fill opens and closes the OleDb connection by itself, so the connection does not need to
        ' be opened before reading.
        DASyn.Fill(dt)

        If dt.Rows.Count > 0 Then
            Cmd.CommandText = "update Dastour_Tbl set Vaziyat=2,Mane_Darad=@Mane_darad,Code_Mane_ID=@Code_Mane_ID where Dastour_ID=@Dastour_ID"

            ' The ID is read as text and parsed into a Guid. A value that is not in a Guid format
            ' throws, and that exception ends the whole import in the caller.
            Dim id As Guid = New Guid(dt.Rows(0)("Dastour_ID").ToString)
            Cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = id
            Cmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = dt.Rows(0)("Mane_Darad")
            Cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = dt.Rows(0)("Code_Mane_ID")
            ' If no server row has this Dastour_ID, the update affects zero rows and nothing is
            ' inserted.
            Cmd.ExecuteNonQuery()
        End If

        ConnectionSyn.Open()
        CmdSyn.ExecuteNonQuery()
        ConnectionSyn.Close()
        Conn.Close()
        Conn.Dispose()

        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()
    End Sub

    ''' <summary>
    ''' Upserts the first Archive_Tbl row of the package into the server by Archive_ID. If the
    ''' server already has that Archive_ID, all eleven other columns are overwritten with the
    ''' package values; otherwise a new row is inserted with the same twelve values. Rows after the
    ''' first are not applied, and an empty table changes nothing.
    ''' </summary>
    Private Sub Insert_Archive_tbl(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter
        Dim Conn2 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd2 As New SqlClient.SqlCommand
        Conn2.Open()
        Cmd2.CommandType = CommandType.Text
        Cmd2.Connection = Conn2
        Dim id As Guid
        Dim id_record As Guid
        Dim id_Dastour As Guid
        Conn.Open()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        CmdSyn.CommandText = "SELECT * FROM Archive_Tbl"
        DASyn.SelectCommand = CmdSyn
        ' dt receives every archive row of the package, but only row 0 is used below.
        DASyn.Fill(dt)

        If dt.Rows.Count > 0 Then

            id = New Guid(dt.Rows(0)("Archive_ID").ToString)
            id_Dastour = New Guid(dt.Rows(0)("Dastour_ID").ToString)
            Cmd.CommandText = "Select * from Archive_Tbl where Archive_ID = @Archive_ID"
            Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = id
            DA.SelectCommand = Cmd
            ' The server lookup goes through Conn, while the update or insert goes through Conn2;
            ' both connections are opened at the start of the method.
            DA.Fill(dt2)
            If dt2.Rows.Count > 0 Then

                Cmd2.CommandText = "UPDATE Archive_Tbl SET Dastour_ID=@Dastour_ID,Tarikhe_Ejra_Start =@Tarikhe_Ejra_Start, Tarikhe_Ejra_End =@Tarikhe_Ejra_End , Saate_Ejra_Start =@Saate_Ejra_Start ,Saate_Ejra_End =@Saate_Ejra_End ,Zamane_sarf_Shode_be_Daghighe=@Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli=@Zamane_sarf_Shode_Koli, Vaziyat=@Vaziyat,Mane_Darad = @Mane_Darad,Code_Mane_ID = @Code_Mane_ID , Type=@Type WHERE Archive_ID=@Archive_ID"
                Cmd2.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = id
                Cmd2.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = id_Dastour
                ' SqlParameter sizes cap the text sent to the server. Dates longer than 10
                ' characters and times longer than 5 characters are cut to that length, so a
                ' "yyyy/mm/dd" date and an "hh:mm" time fit exactly.
                Cmd2.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = dt.Rows(0)("Tarikhe_Ejra_Start").ToString
                Cmd2.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = dt.Rows(0)("Tarikhe_Ejra_End").ToString
                Cmd2.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Saate_Ejra_Start").ToString
                Cmd2.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Saate_Ejra_End").ToString
                ' Minutes are passed as BigInt, while the total time spent is sent as text of up
                ' to 5 characters.
                Cmd2.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = dt.Rows(0)("Zamane_sarf_Shode_be_Daghighe")
                Cmd2.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Zamane_sarf_Shode_Koli").ToString
                Cmd2.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = dt.Rows(0)("Vaziyat")
                Cmd2.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = dt.Rows(0)("Mane_Darad")
                Cmd2.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = dt.Rows(0)("Code_Mane_ID")
                Cmd2.Parameters.Add("@Type", SqlDbType.Bit).Value = dt.Rows(0)("Type")
                Cmd2.ExecuteNonQuery()
            Else
                ' The insert uses the same parameter set as the update. SqlClient binds parameters
                ' by name, so the order of the Add calls does not have to match the column list.
                Cmd2.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"
                Cmd2.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = id
                Cmd2.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = id_Dastour
                Cmd2.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = dt.Rows(0)("Tarikhe_Ejra_Start").ToString
                Cmd2.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = dt.Rows(0)("Tarikhe_Ejra_End").ToString
                Cmd2.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Saate_Ejra_Start").ToString
                Cmd2.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Saate_Ejra_End").ToString
                Cmd2.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = dt.Rows(0)("Zamane_sarf_Shode_be_Daghighe")
                Cmd2.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = dt.Rows(0)("Zamane_sarf_Shode_Koli").ToString
                Cmd2.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = dt.Rows(0)("Vaziyat")
                Cmd2.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = dt.Rows(0)("Mane_Darad")
                Cmd2.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = dt.Rows(0)("Code_Mane_ID")
                Cmd2.Parameters.Add("@Type", SqlDbType.Bit).Value = dt.Rows(0)("Type")
                Cmd2.ExecuteNonQuery()
            End If

        End If
        ' Only the connections and OleDb objects are closed or disposed here. If any earlier step
        ' throws, none of this runs.
        If Conn2.State = ConnectionState.Open Then Conn2.Close()
        If ConnectionSyn.State = ConnectionState.Open Then ConnectionSyn.Close()
        If Conn.State = ConnectionState.Open Then Conn.Close()

        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()

    End Sub

    ''' <summary>
    ''' Upserts every Field_Value_Tbl row of the package into the server, keyed on Archive_ID and
    ''' Faaliyat_Fields_ID together. A matching server row has its Value overwritten; otherwise the
    ''' row is inserted. An empty table sends no commands.
    ''' </summary>
    Private Sub Insert_Field_Value_Tbl(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter
        Dim Conn2 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd2 As New SqlClient.SqlCommand
        Conn2.Open()

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        CmdSyn.CommandText = "SELECT * FROM Field_Value_Tbl"
        DASyn.SelectCommand = CmdSyn
        DASyn.Fill(dt)
        Conn.Open()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn
        Cmd2.CommandType = CommandType.Text
        Cmd2.Connection = Conn2

        ' The parameters are created once and reused for every row. Each one is set by position
        ' below, so the Add order sets what index 0, 1 and 2 mean.
        Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier)
        Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Value", SqlDbType.NVarChar)

        ' Rows are applied in the order the .mdb returns them. If two package rows share the same
        ' key pair, the first one inserts and the second one finds it and updates it, so the later
        ' Value wins.
        For i As Integer = 0 To dt.Rows.Count - 1

            ' A fresh table is needed for each row. Fill appends rows to an existing table, so
            ' reusing dt2 would keep the count above zero after the first match and turn later
            ' inserts into updates that affect no rows.
            dt2 = New DataTable
            Dim id As Guid = New Guid(dt.Rows(i)("Archive_ID").ToString)
            ' The field ID is held as Integer even though the parameter is BigInt. IDs outside the
            ' Integer range would throw an overflow.
            Dim Field_ID As Integer = dt.Rows(i)("Faaliyat_Fields_ID")


            Cmd.CommandText = "Select * from Field_Value_Tbl where Archive_ID = @Archive_ID and Faaliyat_Fields_ID = @Faaliyat_Fields_ID"
            Cmd.Parameters(0).Value = id
            Cmd.Parameters(1).Value = Field_ID
            DA.SelectCommand = Cmd
            DA.Fill(dt2)
            If dt2.Rows.Count > 0 Then
                Cmd2.CommandText = "Update Field_Value_Tbl set Value=@Value where Faaliyat_Fields_ID=@Faaliyat_Fields_ID and Archive_ID=@Archive_ID"
                Cmd2.Parameters(0).Value = id
                Cmd2.Parameters(1).Value = Field_ID
                Cmd2.Parameters(2).Value = dt.Rows(i)("Value")
                Cmd2.ExecuteNonQuery()

            Else
                ' The server row is inserted with only these three columns.
                Cmd2.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
                Cmd2.Parameters(0).Value = id
                Cmd2.Parameters(1).Value = Field_ID
                Cmd2.Parameters(2).Value = dt.Rows(i)("Value")
                Cmd2.ExecuteNonQuery()
            End If
        Next
        If Conn2.State = ConnectionState.Open Then Conn2.Close()
        If ConnectionSyn.State = ConnectionState.Open Then ConnectionSyn.Close()
        If Conn.State = ConnectionState.Open Then Conn.Close()
        Cmd.Dispose()
        DA.Dispose()
        dt2.Clear()
        dt2.Dispose()
        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()
    End Sub

    ''' <summary>
    ''' Upserts every File_Sampashi_Shostesho_TBL row of the package into the server, keyed only on
    ''' File_Sampashi_Shostesho_ID. A match has Archive_ID, Exten and ID overwritten, so a file
    ''' record can move to another archive. Otherwise a new row is inserted.
    ''' </summary>
    Private Sub Insert_File_Sampashi_Shostesho_TBL(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter
        Dim Conn2 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd2 As New SqlClient.SqlCommand
        Conn2.Open()

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        ' Sorting by ID fixes the order in which the server rows are written.
        CmdSyn.CommandText = "SELECT * FROM File_Sampashi_Shostesho_TBL order by ID"
        DASyn.SelectCommand = CmdSyn
        DASyn.Fill(dt)
        Conn.Open()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn
        Cmd2.CommandType = CommandType.Text
        Cmd2.Connection = Conn2

        Cmd.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@Exten", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@ID", SqlDbType.BigInt)

        For i As Integer = 0 To dt.Rows.Count - 1

            dt2 = New DataTable
            Dim id_archive As Guid = New Guid(dt.Rows(i)("Archive_ID").ToString)
            Dim id_File As Guid = New Guid(dt.Rows(i)("File_Sampashi_Shostesho_ID").ToString)

            ' The lookup goes by the file GUID alone, so a record whose archive changed is still
            ' treated as the same row.
            Cmd.CommandText = "Select * from File_Sampashi_Shostesho_TBL where File_Sampashi_Shostesho_ID = @File_Sampashi_Shostesho_ID"
            Cmd.Parameters(0).Value = id_File
            DA.SelectCommand = Cmd
            DA.Fill(dt2)
            ' dt2 is renewed for every row at the top of the loop, for the same reason as in
            ' Insert_Field_Value_Tbl.
            If dt2.Rows.Count > 0 Then
                Cmd2.CommandText = "Update File_Sampashi_Shostesho_TBL set Archive_ID=@Archive_ID , Exten=@Exten , ID=@ID where File_Sampashi_Shostesho_ID=@File_Sampashi_Shostesho_ID"
                Cmd2.Parameters(0).Value = id_File
                Cmd2.Parameters(1).Value = id_archive
                Cmd2.Parameters(2).Value = dt.Rows(i)("Exten").ToString
                Cmd2.Parameters(3).Value = dt.Rows(i)("ID")
                Cmd2.ExecuteNonQuery()

            Else
                Cmd2.CommandText = "insert into File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID,Exten,ID) values (@File_Sampashi_Shostesho_ID,@Archive_ID,@Exten,@ID)"
                Cmd2.Parameters(0).Value = id_File
                Cmd2.Parameters(1).Value = id_archive
                Cmd2.Parameters(2).Value = dt.Rows(i)("Exten").ToString
                Cmd2.Parameters(3).Value = dt.Rows(i)("ID")
                Cmd2.ExecuteNonQuery()
            End If
        Next
        If Conn2.State = ConnectionState.Open Then Conn2.Close()
        If ConnectionSyn.State = ConnectionState.Open Then ConnectionSyn.Close()
        If Conn.State = ConnectionState.Open Then Conn.Close()
        Cmd.Dispose()
        DA.Dispose()
        dt2.Clear()
        dt2.Dispose()
        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()
    End Sub

    ''' <summary>
    ''' Opens a separate form modally. Disposing its default instance afterwards means the next
    ''' click creates a fresh instance with no state from the last use.
    ''' </summary>
    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
        FrmAdminExportDastour.ShowDialog()
        FrmAdminExportDastour.Dispose()
    End Sub

    ''' <summary>
    ''' Imports a package containing only an ExportVista.mdb whose Dastour_Tbl_Export rows are added
    ''' to the server's Dastour_Tbl. Unlike BtnImport_Click, this has a single encryption layer and
    ''' no inner packages.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            Dim Folder_Save_Server As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")
            If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import\import") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import")

            ' The "tablet" subfolder is created empty under a freshly reset import folder, so
            ' extraction below does not collide with older files.
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import\tablet")
            If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Cursor = Windows.Forms.Cursors.WaitCursor

            Try
                Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                encryption.Decrypt(OpenFileDialog1.FileName, Application.StartupPath & "\temp_export_import\import\tablet\im.vista")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            Dim Folder_Save_ZIP As String = Application.StartupPath & "\temp_export_import\import\tablet\im.vista"
            Dim Folder_Save As String = Application.StartupPath & "\temp_export_import\import\tablet"
            ' ExtractToDirectory writes ExportVista.mdb directly into the tablet folder.
            ZipFile.ExtractToDirectory(Folder_Save_ZIP, Folder_Save)

            System.IO.File.Delete(Application.StartupPath & "\temp_export_import\import\tablet\im.vista")
            Insert_tablet_Dastour_tbl(Application.StartupPath & "\temp_export_import\import\tablet\ExportVista.mdb")
            ' The whole scratch folder is deleted here, including anything left there by other
            ' handlers, and it is not recreated.
            System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("بارگیری اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, "بارگیری")

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام بارگیری اطلاعات")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts each Dastour_Tbl_Export row from the package into the server's Dastour_Tbl, unless a
    ''' row with that Dastour_ID already exists. Existing server rows are never updated, so
    ''' importing the same package twice adds nothing the second time.
    ''' </summary>
    Private Sub Insert_tablet_Dastour_tbl(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter
        Dim Conn2 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd2 As New SqlClient.SqlCommand
        Conn2.Open()

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        ' Rows are read sorted by ID_Sort, so inserts happen in that order.
        CmdSyn.CommandText = "SELECT * FROM Dastour_Tbl_Export order by ID_Sort"
        DASyn.SelectCommand = CmdSyn
        DASyn.Fill(dt)
        Conn.Open()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn
        Cmd2.CommandType = CommandType.Text
        Cmd2.Connection = Conn2

        Cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier)
        Cmd2.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Profile_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Gajet_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Noe_Dastour", SqlDbType.Int)
        Cmd2.Parameters.Add("@PM_Code", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit)
        Cmd2.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Vaziyat", SqlDbType.Int)
        Cmd2.Parameters.Add("@Mane_Darad", SqlDbType.Bit)
        Cmd2.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit)

        ' If two rows in the package have the same Dastour_ID, the first is inserted. The second
        ' then finds it on the server and is skipped, because each insert is committed before the
        ' next lookup.
        For i As Integer = 0 To dt.Rows.Count - 1

            dt2 = New DataTable
            Dim id As Guid = New Guid(dt.Rows(i)("Dastour_ID").ToString)

            Cmd.CommandText = "Select * from Dastour_Tbl where Dastour_ID = @Dastour_ID"
            Cmd.Parameters(0).Value = id
            DA.SelectCommand = Cmd
            DA.Fill(dt2)
            ' A match leaves the server row untouched, so only IDs not yet on the server are
            ' written.
            If dt2.Rows.Count > 0 Then
            Else
                Cmd2.CommandText = "insert into Dastour_Tbl (Dastour_ID,Faaliyat_ID,Sader_Konande_Personal_ID,Profile_ID,Tarikhe_Sodour,Saate_Sodour,Gajet_ID,Noe_Dastour,PM_Code,Vista_Tag,Code_PM_SaderShode_Estandard_Mibashad,Shomare_Record_File_Excel,Vaziyat,Mane_Darad,Code_Mane_ID,Tavasote_mojriha_bargiri_shod) values (@Dastour_ID,@Faaliyat_ID,@Sader_Konande_Personal_ID,@Profile_ID,@Tarikhe_Sodour,@Saate_Sodour,@Gajet_ID,@Noe_Dastour,@PM_Code,@Vista_Tag,@Code_PM_SaderShode_Estandard_Mibashad,@Shomare_Record_File_Excel,@Vaziyat,@Mane_Darad,@Code_Mane_ID,@Tavasote_mojriha_bargiri_shod)"
                ' Parameters are filled by index, so index n must stay the nth Add call above.
                ' Reordering the Add calls would put values into the wrong columns even though the
                ' SQL text is unchanged.
                Cmd2.Parameters(0).Value = New Guid(dt.Rows(i)("Dastour_ID").ToString)
                Cmd2.Parameters(1).Value = dt.Rows(i)("Faaliyat_ID")
                Cmd2.Parameters(2).Value = dt.Rows(i)("Sader_Konande_Personal_ID")
                Cmd2.Parameters(3).Value = dt.Rows(i)("Profile_ID")
                Cmd2.Parameters(4).Value = dt.Rows(i)("Tarikhe_Sodour").ToString
                Cmd2.Parameters(5).Value = dt.Rows(i)("Saate_Sodour").ToString
                Cmd2.Parameters(6).Value = dt.Rows(i)("Gajet_ID")
                Cmd2.Parameters(7).Value = dt.Rows(i)("Noe_Dastour")
                Cmd2.Parameters(8).Value = dt.Rows(i)("PM_Code").ToString
                Cmd2.Parameters(9).Value = dt.Rows(i)("Vista_Tag").ToString
                Cmd2.Parameters(10).Value = dt.Rows(i)("Code_PM_SaderShode_Estandard_Mibashad")
                Cmd2.Parameters(11).Value = dt.Rows(i)("Shomare_Record_File_Excel")
                ' Vaziyat is passed as read into an Int parameter and converted when the command
                ' runs. A NULL is sent as SQL NULL; text that is not a number makes the insert fail.
                Cmd2.Parameters(12).Value = dt.Rows(i)("Vaziyat")
                Cmd2.Parameters(13).Value = dt.Rows(i)("Mane_Darad")
                Cmd2.Parameters(14).Value = dt.Rows(i)("Code_Mane_ID")
                Cmd2.Parameters(15).Value = dt.Rows(i)("Tavasote_mojriha_bargiri_shod")
                Cmd2.ExecuteNonQuery()
            End If
        Next
        If Conn2.State = ConnectionState.Open Then Conn2.Close()
        If ConnectionSyn.State = ConnectionState.Open Then ConnectionSyn.Close()
        If Conn.State = ConnectionState.Open Then Conn.Close()
        Cmd.Dispose()
        DA.Dispose()
        dt2.Clear()
        dt2.Dispose()
        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()
    End Sub
    ''' <summary>
    ''' Opens another form modally and disposes its default instance, like RadButton2_Click.
    ''' </summary>
    Private Sub RadButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton3.Click
        FrmAdminExport_Ejra.ShowDialog()
        FrmAdminExport_Ejra.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the server's Vista_Tag_Tbl rows for the current area into a copy of the
    ''' exportvista.mdb template. The copy is zipped, renamed and encrypted into a folder the user
    ''' picks as "vistaTagExport" plus the date plus ".Export". The template beside the program is
    ''' never written to; only its copy in scratch is filled.
    ''' </summary>
    Private Sub RadButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton4.Click
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            System.Threading.Thread.Sleep(1000)

            ' A fresh scratch folder is needed because CopyFile below throws if the target .mdb
            ' already exists.
            If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\Tablet")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\Tablet\Export_tablet")

            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\exportvista.mdb", Application.StartupPath & "\temp_export_import\Tablet\Export_tablet\exportvista.mdb")

            Dim dt As New DataTable
            Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
            Dim Cmd As New SqlClient.SqlCommand
            Dim DA As New SqlClient.SqlDataAdapter
            Conn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn

            ' The filter depends on FrmBazres state. When Current_Manategh_ID is 120, no filter is
            ' applied. Otherwise, when Current_Navahi_title is "ALL Area", rows are filtered by
            ' Manategh_ID; in any other case they are filtered by Navahi_ID.
            If FrmBazres.Current_Manategh_ID = 120 Then
                Cmd.CommandText = "Select * from Vista_Tag_Tbl"
            Else
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    Cmd.CommandText = "Select * from Vista_Tag_Tbl where Manategh_ID =@Mantaghe_ID"
                    Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    Cmd.CommandText = "Select * from Vista_Tag_Tbl where Navahi_ID =@Navahi_ID"
                    Cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            End If
            DA.SelectCommand = Cmd
            DA.Fill(dt)
            Conn.Close()
            Conn.Dispose()

            Dim conn_mdb As New OleDb.OleDbConnection
            conn_mdb.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\temp_export_import\Tablet\Export_tablet\exportvista.mdb;Persist Security Info=True"
            Dim cmd_mdb As New OleDb.OleDbCommand
            Dim da_mdb As New OleDb.OleDbDataAdapter
            cmd_mdb.CommandType = CommandType.Text
            conn_mdb.Open()
            cmd_mdb.Connection = conn_mdb

            ' OleDb with Jet binds parameters by position, not by name. These Add calls must stay
            ' in the same order as the placeholders in the insert text below, or values land in
            ' the wrong columns.
            cmd_mdb.Parameters.Add("@Vista_Tag_ID", OleDb.OleDbType.BigInt)
            cmd_mdb.Parameters.Add("@Vista_Tag", OleDb.OleDbType.VarChar)
            cmd_mdb.Parameters.Add("@PM_Code", OleDb.OleDbType.VarChar)
            cmd_mdb.Parameters.Add("@Manategh_ID", OleDb.OleDbType.BigInt)
            cmd_mdb.Parameters.Add("@Navahi_ID", OleDb.OleDbType.BigInt)
            cmd_mdb.Parameters.Add("@Vista_Tag_UHF", OleDb.OleDbType.VarChar)


            ' Each tag row is inserted into the copied .mdb as it is read, with its original
            ' Vista_Tag_ID. If the template already holds rows, a duplicate key would stop the
            ' export in the outer handler.
            For i As Integer = 0 To dt.Rows.Count - 1

                cmd_mdb.Connection = conn_mdb
                cmd_mdb.CommandText = "insert into Vista_Tag_Tbl (Vista_Tag_ID,Vista_Tag,PM_Code,Manategh_ID,Navahi_ID,Vista_Tag_UHF) values (@Vista_Tag_ID,@Vista_Tag,@PM_Code,@Manategh_ID,@Navahi_ID,@Vista_Tag_UHF)"
                cmd_mdb.Parameters(0).Value = dt.Rows(i)("Vista_Tag_ID")
                cmd_mdb.Parameters(1).Value = dt.Rows(i)("Vista_Tag").ToString
                cmd_mdb.Parameters(2).Value = dt.Rows(i)("PM_Code").ToString
                cmd_mdb.Parameters(3).Value = dt.Rows(i)("Manategh_ID")
                cmd_mdb.Parameters(4).Value = dt.Rows(i)("Navahi_ID")
                cmd_mdb.Parameters(5).Value = dt.Rows(i)("Vista_Tag_UHF").ToString
                cmd_mdb.ExecuteNonQuery()

            Next
            ' The .mdb is closed before zipping, because the open connection keeps the file locked
            ' and CreateFromDirectory could not read it.
            conn_mdb.Close()


            Dim Folder_EXP As String = Application.StartupPath & "\temp_export_import\Tablet\Export_tablet"
            Dim Folder_EXP_ZIP As String = Application.StartupPath & "\temp_export_import\Tablet\vista.zip"
            If System.IO.File.Exists(Application.StartupPath & "\temp_export_import\Tablet\vista.zip") = True Then System.IO.File.Delete(Application.StartupPath & "\temp_export_import\Tablet\vista.zip")
            If System.IO.File.Exists(Application.StartupPath & "\temp_export_import\Tablet\vista.Export") = True Then System.IO.File.Delete(Application.StartupPath & "\temp_export_import\Tablet\vista.Export")
            ' Only the Export_tablet folder, which holds just the filled .mdb, goes into the zip.
            ZipFile.CreateFromDirectory(Folder_EXP, Folder_EXP_ZIP)
            System.IO.File.Move(Application.StartupPath & "\temp_export_import\Tablet\vista.zip", Application.StartupPath & "\temp_export_import\Tablet\vista.Export")

            ' On cancel, the scratch folder with the filled .mdb and vista.Export is kept until
            ' the next export or import resets it.
            If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            System.IO.File.Move(Application.StartupPath & "\temp_export_import\Tablet\vista.Export", Application.StartupPath & "\temp_export_import\Tablet\vista.Export")

            Try
                Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                ' The tag export uses the same pass string as the other handlers, so
                ' RadButton5_Click can decrypt its output.
                encryption.Encrypt(Application.StartupPath & "\temp_export_import\Tablet\vista.Export", FolderBrowserDialog1.SelectedPath & "\vistaTagExport" & Create_Date_Export() & ".Export")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End Try


            ' The scratch folder is deleted only after a successful encryption, and is not
            ' recreated.
            System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("خروجی سازی اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, "خروجی سازی")
            Process.Start("explorer.exe", FolderBrowserDialog1.SelectedPath)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Imports a tag package produced by RadButton4_Click and passes its ExportVista.mdb to
    ''' Insert_tagvista_tbl. It follows the same decrypt, extract and clean-up steps as
    ''' RadButton1_Click, using the same tablet folder.
    ''' </summary>
    Private Sub RadButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton5.Click
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            Dim Folder_Save_Server As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import")
            If System.IO.Directory.Exists(Application.StartupPath & "\temp_export_import\import") = True Then System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import\import", True)
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import")

            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\import\tablet")
            If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Cursor = Windows.Forms.Cursors.WaitCursor

            Try
                Dim strpass As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim encryption As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(strpass)
                encryption.Decrypt(OpenFileDialog1.FileName, Application.StartupPath & "\temp_export_import\import\tablet\im.vista")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            Dim Folder_Save_ZIP As String = Application.StartupPath & "\temp_export_import\import\tablet\im.vista"
            Dim Folder_Save As String = Application.StartupPath & "\temp_export_import\import\tablet"
            ZipFile.ExtractToDirectory(Folder_Save_ZIP, Folder_Save)

            System.IO.File.Delete(Application.StartupPath & "\temp_export_import\import\tablet\im.vista")
            ' The .mdb is deleted along with the scratch folder right after this merge, so nothing
            ' from it is kept.
            Insert_tagvista_tbl(Application.StartupPath & "\temp_export_import\import\tablet\ExportVista.mdb")
            System.IO.Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("بارگیری اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, "بارگیری")

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام بارگیری اطلاعات")
        End Try
    End Sub
    ''' <summary>
    ''' Adds tags from the package's Vista_Tag_Tbl to the server, matched on PM_Code. Only tags
    ''' whose PM_Code is not yet on the server are inserted; existing ones are left unchanged.
    ''' </summary>
    Private Sub Insert_tagvista_tbl(ByVal StrPathData As String)
        Dim dt_syn As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim DA As New SqlClient.SqlDataAdapter

        Dim Conn2 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd2 As New SqlClient.SqlCommand
        Conn2.Open()

        Dim ConnectionSyn As New OleDb.OleDbConnection
        Dim CmdSyn As New OleDb.OleDbCommand
        Dim DASyn As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ConnectionSyn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathData
        CmdSyn.Connection = ConnectionSyn
        ' Sorting by PM_Code makes rows with the same code arrive one after another. The first of
        ' them is inserted, and the rest find it on the server and are skipped.
        CmdSyn.CommandText = "SELECT * FROM Vista_Tag_Tbl order by PM_Code"
        DASyn.SelectCommand = CmdSyn
        DASyn.Fill(dt)
        Conn.Open()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Conn
        Cmd2.CommandType = CommandType.Text
        Cmd2.Connection = Conn2

        Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@PM_Code", SqlDbType.NVarChar)
        Cmd2.Parameters.Add("@Manategh_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Navahi_ID", SqlDbType.BigInt)
        Cmd2.Parameters.Add("@Vista_Tag_UHF", SqlDbType.NVarChar)
        ' Declared outside the loop and overwritten on each pass; it carries no value from one row
        ' to the next.
        Dim value_PMS_Code As String = ""
        For i As Integer = 0 To dt.Rows.Count - 1

            dt2 = New DataTable
            value_PMS_Code = dt.Rows(i)("PM_Code").ToString
            Cmd.CommandText = "Select * from Vista_Tag_Tbl where PM_Code = @PM_Code"
            Cmd.Parameters(0).Value = value_PMS_Code
            DA.SelectCommand = Cmd
            DA.Fill(dt2)
            ' An existing PM_Code wins over the package, so Vista_Tag, area IDs and the UHF value
            ' in the file are ignored for it.
            If dt2.Rows.Count > 0 Then
            Else
                ' Vista_Tag_ID is not in the column list, so the package's tag ID is not carried
                ' over. The server row gets whatever its own table supplies for that column.
                Cmd2.CommandText = "insert into Vista_Tag_Tbl (Vista_Tag,PM_Code,Manategh_ID,Navahi_ID,Vista_Tag_UHF) values (@Vista_Tag,@PM_Code,@Manategh_ID,@Navahi_ID,@Vista_Tag_UHF)"
                Cmd2.Parameters(0).Value = dt.Rows(i)("Vista_Tag").ToString
                Cmd2.Parameters(1).Value = dt.Rows(i)("PM_Code").ToString
                Cmd2.Parameters(2).Value = dt.Rows(i)("Manategh_ID")
                Cmd2.Parameters(3).Value = dt.Rows(i)("Navahi_ID")
                Cmd2.Parameters(4).Value = dt.Rows(i)("Vista_Tag_UHF").ToString
                Cmd2.ExecuteNonQuery()
            End If
        Next
        If Conn2.State = ConnectionState.Open Then Conn2.Close()
        If ConnectionSyn.State = ConnectionState.Open Then ConnectionSyn.Close()
        If Conn.State = ConnectionState.Open Then Conn.Close()
        Cmd.Dispose()
        DA.Dispose()
        dt2.Clear()
        dt2.Dispose()
        dt.Dispose()
        DASyn.Dispose()
        CmdSyn.Dispose()
        ConnectionSyn.Dispose()
    End Sub
End Class
