' Exports the Dastour_Tbl rows issued within a Persian date range into a copy of an Access
' database, then packages and encrypts that copy into a folder the user picks. On load the form
' fills both date boxes from Create_Date. RadButton1_Click does the whole export in one pass: it
' rebuilds a work folder under the startup path, reads the rows from SQL Server into a DataTable,
' writes them to the Access copy through OLE DB, zips that folder, renames the zip and hands it to
' the encryptor. Create_Date and Create_Date_Export share one PersianCalendar and differ only in
' the separator they use.
Imports System.Data.SqlClient
Imports System.IO
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports Telerik.WinControls.UI

Public Class FrmAdminExportDastour

    ''' <summary>
    ''' Today's Persian date with slash separators, set once when the form loads.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Shared by both date builders; each call reads the current date again, so no date is cached
    ''' here.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar
    ''' <summary>
    ''' Builds today's Persian date as year/month/day, padding month and day to two digits, so month
    ''' 7 and day 3 come out as 07 and 03. The padding keeps a text comparison of dates in step with
    ''' their order: 07 sorts before 10, where an unpadded 7 would sort after 10. On an error the
    ''' message is shown and the function returns Nothing, because nothing was assigned to its
    ''' result.
    ''' </summary>
    Function Create_Date() As String

        Dim Year_Persian As String
        Dim Month_Persian As String
        Dim Day_Persian As String
        Dim Month_P_Out As String
        Dim Day_P_Out As String

        Try
            ' The integer results are converted to strings on assignment, so the length checks
            ' below count digits.
            Year_Persian = objPersian.GetYear(Now.Date)
            Month_Persian = objPersian.GetMonth(Now.Date)
            If Month_Persian.ToString.Length < 2 Then
                Month_P_Out = "0" + Month_Persian
            Else
                Month_P_Out = Month_Persian
            End If
            Day_Persian = objPersian.GetDayOfMonth(Now.Date)
            If Day_Persian.ToString.Length < 2 Then
                Day_P_Out = "0" + Day_Persian
            Else
                Day_P_Out = Day_Persian
            End If
            Create_Date = Year_Persian + "/" + Month_P_Out + "/" + Day_P_Out
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Gives the same date as Create_Date but joined with underscores, since slashes cannot appear
    ''' in a Windows file name. The result becomes part of the exported file's name.
    ''' </summary>
    Function Create_Date_Export() As String

        Dim Year_Persian As String
        Dim Month_Persian As String
        Dim Day_Persian As String
        Dim Month_P_Out As String
        Dim Day_P_Out As String

        Try
            Year_Persian = objPersian.GetYear(Now.Date)
            Month_Persian = objPersian.GetMonth(Now.Date)
            If Month_Persian.ToString.Length < 2 Then
                Month_P_Out = "0" + Month_Persian
            Else
                Month_P_Out = Month_Persian
            End If
            Day_Persian = objPersian.GetDayOfMonth(Now.Date)
            If Day_Persian.ToString.Length < 2 Then
                Day_P_Out = "0" + Day_Persian
            Else
                Day_P_Out = Day_Persian
            End If
            Create_Date_Export = Year_Persian + "_" + Month_P_Out + "_" + Day_P_Out
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole export. Each step depends on the files the previous one left in
    ''' temp_export_import, so the order of steps cannot be changed freely. Any error caught by the
    ''' outer handler stops the export and leaves the work folder for the next run to delete.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Blocks the UI thread for one second after switching to the wait cursor.
            System.Threading.Thread.Sleep(1000)

            ' Starting from an empty work folder matters: CopyFile below does not overwrite, so a
            ' leftover exportvista.mdb would make it throw.
            If Directory.Exists(Application.StartupPath & "\temp_export_import") = True Then
                Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            End If
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\temp_export_import")

            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\" & "Tablet")

            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp_export_import\" & "Tablet" & "\Export_tablet")
            ' The export goes into a fresh copy of the template database beside the executable, so
            ' the inserts below never write to the template itself.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\exportvista.mdb", Application.StartupPath & "\temp_export_import\Tablet\Export_tablet" & "\exportvista.mdb")

            Dim dt As DataTable = New DataTable()
            Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
            Dim cmd As New SqlCommand
            Dim da As New SqlDataAdapter
            cn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = cn

            ' All three queries share the same date range. When Current_Manategh_ID is 120, no
            ' area filter is added. Otherwise rows are joined to Vista_Tag_Tbl on PM_Code and
            ' limited by Manategh_ID when Current_Navahi_title is "ALL Area", or by Navahi_ID in
            ' any other case. Dates are passed as NVarChar, so the range is a text comparison and
            ' relies on the zero-padded form that Create_Date produces.
            If FrmBazres.Current_Manategh_ID = 120 Then
                cmd.CommandText = "Select * from Dastour_Tbl where Tarikhe_Sodour >= @Tarikhe_Sodour1 and Tarikhe_Sodour <= @Tarikhe_Sodour2"
                cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Me.MaskedTextBox1.Text
                cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Me.MaskedTextBox2.Text
            Else
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    cmd.CommandText = "Select Dastour_Tbl.* from dbo.Dastour_Tbl INNER JOIN  dbo.Vista_Tag_Tbl ON dbo.Dastour_Tbl.PM_Code = dbo.Vista_Tag_Tbl.PM_Code where Tarikhe_Sodour >= @Tarikhe_Sodour1 and Tarikhe_Sodour <= @Tarikhe_Sodour2 and dbo.Vista_Tag_Tbl.Manategh_ID =@Manategh_ID"
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Me.MaskedTextBox1.Text
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Me.MaskedTextBox2.Text
                    cmd.Parameters.Add("@Manategh_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    cmd.CommandText = "Select Dastour_Tbl.* from dbo.Dastour_Tbl INNER JOIN  dbo.Vista_Tag_Tbl ON dbo.Dastour_Tbl.PM_Code = dbo.Vista_Tag_Tbl.PM_Code where Tarikhe_Sodour >= @Tarikhe_Sodour1 and Tarikhe_Sodour <= @Tarikhe_Sodour2 and dbo.Vista_Tag_Tbl.Navahi_ID = @Navahi_ID"
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Me.MaskedTextBox1.Text
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Me.MaskedTextBox2.Text
                    cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            End If

            da.SelectCommand = cmd
            ' The Finally closes the SQL connection whether or not Fill succeeds; any exception
            ' still reaches the outer handler.
            Try
                da.Fill(dt)
            Finally
                cn.Close()
            End Try


            Dim oCon As New System.Data.OleDb.OleDbConnection()
            ' Points Jet at the copy in the work folder, not at the template.
            oCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\temp_export_import\Tablet\Export_tablet\exportvista.mdb" & ";Persist Security Info=True"

            Dim command As New System.Data.OleDb.OleDbCommand()
            Dim adapter As New System.Data.OleDb.OleDbDataAdapter()
            command.CommandType = CommandType.Text
            oCon.Open()
            command.Connection = oCon

            ' OLE DB binds these parameters by position, not by name. Their order must therefore
            ' match the placeholders in the insert statement below and the indexes 0 to 16 used in
            ' the loop. They are created once, and only their values change per row.
            command.Parameters.Add("@Dastour_ID", System.Data.OleDb.OleDbType.VarChar)
            command.Parameters.Add("@Faaliyat_ID", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Sader_Konande_Personal_ID", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Profile_ID", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Tarikhe_Sodour", System.Data.OleDb.OleDbType.VarChar)
            command.Parameters.Add("@Saate_Sodour", System.Data.OleDb.OleDbType.VarChar)
            command.Parameters.Add("@Gajet_ID", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Noe_Dastour", System.Data.OleDb.OleDbType.Integer)
            command.Parameters.Add("@PM_Code", System.Data.OleDb.OleDbType.VarChar)
            command.Parameters.Add("@Vista_Tag", System.Data.OleDb.OleDbType.VarChar)
            command.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", System.Data.OleDb.OleDbType.Boolean)
            command.Parameters.Add("@Shomare_Record_File_Excel", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Vaziyat", System.Data.OleDb.OleDbType.Integer)
            command.Parameters.Add("@Mane_Darad", System.Data.OleDb.OleDbType.Boolean)
            command.Parameters.Add("@Code_Mane_ID", System.Data.OleDb.OleDbType.BigInt)
            command.Parameters.Add("@Tavasote_mojriha_bargiri_shod", System.Data.OleDb.OleDbType.Boolean)
            command.Parameters.Add("@ID_Sort", System.Data.OleDb.OleDbType.BigInt)

            Try
            ' With no matching rows the loop does nothing, and the package still holds the copied
            ' database with nothing inserted.
            For i As Integer = 0 To dt.Rows.Count - 1

                command.Connection = oCon
                command.CommandText = "insert into Dastour_Tbl_Export (Dastour_ID,Faaliyat_ID,Sader_Konande_Personal_ID,Profile_ID,Tarikhe_Sodour,Saate_Sodour,Gajet_ID,Noe_Dastour,PM_Code,Vista_Tag,Code_PM_SaderShode_Estandard_Mibashad,Shomare_Record_File_Excel,Vaziyat,Mane_Darad,Code_Mane_ID,Tavasote_mojriha_bargiri_shod,ID_Sort) values (@Dastour_ID,@Faaliyat_ID,@Sader_Konande_Personal_ID,@Profile_ID,@Tarikhe_Sodour,@Saate_Sodour,@Gajet_ID,@Noe_Dastour,@PM_Code,@Vista_Tag,@Code_PM_SaderShode_Estandard_Mibashad,@Shomare_Record_File_Excel,@Vaziyat,@Mane_Darad,@Code_Mane_ID,@Tavasote_mojriha_bargiri_shod,@ID_Sort)"

                ' ToString turns a DBNull into an empty string for the text columns. The other
                ' values are passed as read, so a DBNull stays a null in Access.
                command.Parameters(0).Value = dt.Rows(i)("Dastour_ID").ToString
                command.Parameters(1).Value = dt.Rows(i)("Faaliyat_ID")
                command.Parameters(2).Value = dt.Rows(i)("Sader_Konande_Personal_ID")
                command.Parameters(3).Value = dt.Rows(i)("Profile_ID")
                command.Parameters(4).Value = dt.Rows(i)("Tarikhe_Sodour").ToString
                command.Parameters(5).Value = dt.Rows(i)("Saate_Sodour").ToString
                command.Parameters(6).Value = dt.Rows(i)("Gajet_ID")
                command.Parameters(7).Value = dt.Rows(i)("Noe_Dastour")
                command.Parameters(8).Value = dt.Rows(i)("PM_Code").ToString
                command.Parameters(9).Value = dt.Rows(i)("Vista_Tag").ToString
                command.Parameters(10).Value = dt.Rows(i)("Code_PM_SaderShode_Estandard_Mibashad")
                command.Parameters(11).Value = dt.Rows(i)("Shomare_Record_File_Excel")
                command.Parameters(12).Value = dt.Rows(i)("Vaziyat").ToString
                command.Parameters(13).Value = dt.Rows(i)("Mane_Darad")
                command.Parameters(14).Value = dt.Rows(i)("Code_Mane_ID")
                command.Parameters(15).Value = dt.Rows(i)("Tavasote_mojriha_bargiri_shod")
                command.Parameters(16).Value = dt.Rows(i)("ID_Sort")
                command.ExecuteNonQuery()
            Next
            Finally

            ' Closing the Access connection here means the archive is built from a database this
            ' form no longer holds open.
            oCon.Close()
            End Try

            Dim StartPath As String = Application.StartupPath & "\temp_export_import\Tablet\Export_tablet"
            Dim ZipPath As String = Application.StartupPath & "\temp_export_import\Tablet\vista.zip"
            ' CreateFromDirectory and File.Move both throw when their target already exists, which
            ' is why these files are deleted first.
            If File.Exists(Application.StartupPath & "\temp_export_import\Tablet\vista.zip") = True Then
                File.Delete(Application.StartupPath & "\temp_export_import\Tablet\vista.zip")
            End If
            If File.Exists(Application.StartupPath & "\temp_export_import\Tablet\vista.Export") = True Then
                File.Delete(Application.StartupPath & "\temp_export_import\Tablet\vista.Export")
            End If
            ' The archive holds the contents of Export_tablet, that is exportvista.mdb, without
            ' the folder itself. It is written one level up so that it is not zipped into itself.
            System.IO.Compression.ZipFile.CreateFromDirectory(StartPath, ZipPath)
            File.Move(Application.StartupPath & "\temp_export_import\Tablet\vista.zip", Application.StartupPath & "\temp_export_import\Tablet\vista.Export")

            ' Cancelling here leaves the work folder behind; the next export removes it at the
            ' start.
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            File.Move(Application.StartupPath & "\temp_export_import\Tablet\vista.Export", Application.StartupPath & "\temp_export_import\Tablet\vista.Export")

            Try
                Dim mypassword As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim en As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(mypassword)
                ' The output name carries today's Persian date, e.g.
                ' vistaDastourEblagh1396_01_05.Export. An error here is shown and the export
                ' stops; the work folder stays on disk and the next run deletes it at the start.
                en.Encrypt(Application.StartupPath & "\temp_export_import\Tablet\vista.Export", FolderBrowserDialog1.SelectedPath & "\vistaDastourEblagh" & Create_Date_Export() & ".Export")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try

            ' Reached only after encryption succeeds. Removing the work folder deletes the
            ' unencrypted database and zip, so only the encrypted file in the chosen folder
            ' remains.
            Directory.Delete(Application.StartupPath & "\temp_export_import", True)
            Me.Cursor = Cursors.Default
            MsgBox("خروجی سازی اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "خروجی سازی")
            ' Opens Windows Explorer on the chosen folder so the new file can be found.
            Process.Start("explorer.exe", FolderBrowserDialog1.SelectedPath)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderBrowserDialog1.HelpRequest

    End Sub

    Private Sub MaskedTextBox2_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskedTextBox2.MaskInputRejected

    End Sub

    Private Sub MaskedTextBox1_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskedTextBox1.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Both boxes start at today's date, so the default range covers only rows whose Tarikhe_Sodour
    ''' text equals today's.
    ''' </summary>
    Private Sub FrmAdminExportDastour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
    End Sub
End Class
