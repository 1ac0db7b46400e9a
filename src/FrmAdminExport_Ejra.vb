' Builds encrypted export packages from SQL Server data for orders whose Tarikhe_Sodour falls
' between the two masked-box values and whose Vaziyat is 2. For each such order, the click handler
' first rebuilds a scratch export folder holding a fresh copy of the template Access database. It
' then copies the order row, its first archive row, that archive's field values and its listed
' image files into that database and folder. Save_Images then zips the folder, encrypts the zip
' into a time-stamped .ExServer file and deletes the scratch material. The Archive_ID field and
' the Arr_Image_Index array are shared state that the click handler must fill before each
' Save_Images call.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Globalization
Public Class FrmAdminExport_Ejra
    Public Enum Enum_Mode As Short
        insert = 1
        update = 2
    End Enum
    Public Form_Title As String = ""
    Public This_Faaliyat_ID As Integer = -1
    Public Tedade_Akse_Morede_niyaz As Integer = 0
    Public Dastour_ID As System.Guid
    Public Vista_Tag As String
    Public PM_Code As String
    Public Code_Mane_ID As Integer = 0
    Public Mane_Darad As Integer = 0
    Dim SabtForm As Integer = 0
    ''' <summary>
    ''' Set per order by the click handler and read by Save_Images, both for the image rows'
    ''' Archive_ID column and for the output file name.
    ''' </summary>
    Dim Archive_ID As System.Guid
    Dim Cel_Count As Integer = 1
    Dim Today_Date As String
    ''' <summary>
    ''' Used only by Create_Date to turn the current day into year, month and day of the Persian
    ''' calendar.
    ''' </summary>
    Dim objPersian As New Globalization.PersianCalendar()
    Dim indpic As Integer = 10
    Dim Open_page_Datea As String
    Dim Open_page_time As String
    Dim Last_group_height As Integer = 300
    ''' <summary>
    ''' Holds the image file IDs queued for the current order. The upper bound is 100, so there are
    ''' 101 slots. An empty string marks the end of the used part, since Add_Image_into_Array fills
    ''' the first empty slot and Save_Images stops at the first empty one.
    ''' </summary>
    Dim Arr_Image_Index(100) As String
    ''' <summary>
    ''' Runs the whole export. The date boxes are compared as text, which orders correctly only
    ''' while both sides use the zero-padded yyyy/MM/dd form that Create_Date produces. Each
    ''' qualifying order gets its own package, because MakeExportFolder wipes the previous order's
    ''' database and files at the start of every pass.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Dim Tbl_Dastour As New DataTable()
        Dim Cn_Dastour As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd_Dastour As New SqlClient.SqlCommand()
        Dim Adp_Dastour As New SqlClient.SqlDataAdapter()

        Try
        Cn_Dastour.Open()
        Cmd_Dastour.CommandType = CommandType.Text
        Cmd_Dastour.Connection = Cn_Dastour
        ' The bounds are inclusive, so when both boxes hold the same day (the form's default),
        ' only orders issued on that day are selected.
        Cmd_Dastour.CommandText = "Select * from Dastour_Tbl where Tarikhe_Sodour >= @Tarikhe_Sodour1 and Tarikhe_Sodour <= @Tarikhe_Sodour2 and Vaziyat = 2"
        Cmd_Dastour.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = MaskedTextBox1.Text
        Cmd_Dastour.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = MaskedTextBox2.Text
        Adp_Dastour.SelectCommand = Cmd_Dastour

        Adp_Dastour.Fill(Tbl_Dastour)

        Dim Cn_Dastour_OleDB As New OleDbConnection()
        Dim Cmd_Dastour_OleDB As New OleDbCommand()
        Dim Adp_Dastour_OleDB As New OleDbDataAdapter()

        Dim Cn_Archive As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cn_Fields As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cn_File As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Try


        Dim Tbl_Archive As New DataTable()
        Dim Cmd_Archive As New SqlClient.SqlCommand()
        Dim Adp_Archive As New SqlClient.SqlDataAdapter()

        Dim Tbl_Fields As New DataTable()
        Dim Cmd_Fields As New SqlClient.SqlCommand()
        Dim Adp_Fields As New SqlClient.SqlDataAdapter()

        Dim Tbl_File As New DataTable()
        Dim Cmd_File As New SqlClient.SqlCommand()
        Dim Adp_File As New SqlClient.SqlDataAdapter()


        Cn_Archive.Open()
        Cmd_Archive.CommandType = CommandType.Text
        Cmd_Archive.Connection = Cn_Archive

        Cn_Fields.Open()
        Cmd_Fields.CommandType = CommandType.Text
        Cmd_Fields.Connection = Cn_Fields

        Cn_File.Open()
        Cmd_File.CommandType = CommandType.Text
        Cmd_File.Connection = Cn_File

        ' These parameters are added once and only their values change per order. Cmd_File instead
        ' adds and clears its parameter on every pass.
        Cmd_Fields.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier)
        Cmd_Archive.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier)

        For i As Integer = 0 To Tbl_Dastour.Rows.Count - 1
            ' Clears all 101 slots so no image names from the previous order leak into this
            ' order's package.
            For j As Integer = 0 To Arr_Image_Index.Count - 1
                Arr_Image_Index(j) = ""
            Next
            ' Must run before the Jet connection opens, because it deletes and re-copies the very
            ' .mdb file that the connection string below points to.
            MakeExportFolder()
            Cmd_Dastour_OleDB.CommandType = CommandType.Text
            Cn_Dastour_OleDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
            Cn_Dastour_OleDB.Open()
            Cmd_Dastour_OleDB.Connection = Cn_Dastour_OleDB
            ' The parameters are added fresh on every pass and cleared after the insert. Without
            ' that clear, a second order would carry eight parameters for four placeholders.
            Cmd_Dastour_OleDB.Parameters.Add("@Dastour_ID", OleDbType.VarChar)
            Cmd_Dastour_OleDB.Parameters.Add("@Vaziyat", OleDbType.Integer)
            Cmd_Dastour_OleDB.Parameters.Add("@Mane_Darad", OleDbType.Boolean)
            Cmd_Dastour_OleDB.Parameters.Add("@Code_Mane_ID", OleDbType.BigInt)
            Cmd_Dastour_OleDB.Connection = Cn_Dastour_OleDB
            ' OleDb binds parameters by position, not by name, so the Add calls above must stay in
            ' the same order as the placeholders here.
            Cmd_Dastour_OleDB.CommandText = "insert into Dastour_Tbl (Dastour_ID,Vaziyat,Mane_Darad,Code_Mane_ID) values (@Dastour_ID,@Vaziyat,@Mane_Darad,@Code_Mane_ID)"
            Cmd_Dastour_OleDB.Parameters(0).Value = Tbl_Dastour.Rows(i)("Dastour_ID").ToString
            Cmd_Dastour_OleDB.Parameters(1).Value = Tbl_Dastour.Rows(i)("Vaziyat")
            Cmd_Dastour_OleDB.Parameters(2).Value = Tbl_Dastour.Rows(i)("Mane_Darad")
            Cmd_Dastour_OleDB.Parameters(3).Value = Tbl_Dastour.Rows(i)("Code_Mane_ID")
            Cmd_Dastour_OleDB.ExecuteNonQuery()
            Cn_Dastour_OleDB.Close()

            Cmd_Dastour_OleDB.Parameters.Clear()
            ' Only Rows(0) of this result is used further on, so an order with several archive
            ' rows exports just the first one that the server returns.
            Cmd_Archive.CommandText = "Select * from Archive_Tbl where Dastour_ID = @Dastour_ID"
            Cmd_Archive.Parameters(0).Value = Tbl_Dastour.Rows(i)("Dastour_ID")
            Adp_Archive.SelectCommand = Cmd_Archive

            ' Fill appends to the table, so the Clear calls at the end of the pass are what keep
            ' Rows(0) pointing at the current order and not at an earlier one.
            Adp_Archive.Fill(Tbl_Archive)

            Cmd_Fields.CommandText = "Select * from Field_Value_Tbl where Archive_ID = @Archive_ID"
            Cmd_Fields.Parameters(0).Value = Tbl_Archive.Rows(0)("Archive_ID")
            Archive_ID = Tbl_Archive.Rows(0)("Archive_ID")
            Adp_Fields.SelectCommand = Cmd_Fields
            Adp_Fields.Fill(Tbl_Fields)


            Cmd_File.CommandText = "Select * from File_Sampashi_Shostesho_TBL where Archive_ID = @Archive_ID"
            Cmd_File.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Tbl_Archive.Rows(0)("Archive_ID")
            Adp_File.SelectCommand = Cmd_File
            Adp_File.Fill(Tbl_File)
            Cmd_File.Parameters.Clear()
            ' An order whose archive has no file rows gets no package. Its order row was already
            ' written to the scratch database, but the next order's MakeExportFolder removes it.
            If Tbl_File.Rows.Count <> 0 Then
                ' Each value is converted with ToString or CInt. CInt throws on a DBNull column,
                ' which stops the remaining orders, since this loop has no Catch.
                Insert_into_Archive_Export(Tbl_Archive.Rows(0)("Archive_ID").ToString, Tbl_Archive.Rows(0)("Dastour_ID").ToString, Tbl_Archive.Rows(0)("Tarikhe_Ejra_Start").ToString, Tbl_Archive.Rows(0)("Tarikhe_Ejra_End").ToString, Tbl_Archive.Rows(0)("Saate_Ejra_Start").ToString, Tbl_Archive.Rows(0)("Saate_Ejra_End").ToString, CInt(Tbl_Archive.Rows(0)("Zamane_sarf_Shode_be_Daghighe")), Tbl_Archive.Rows(0)("Zamane_sarf_Shode_Koli").ToString, CInt(Tbl_Archive.Rows(0)("Vaziyat")), CInt(Tbl_Archive.Rows(0)("Mane_Darad")), CInt(Tbl_Archive.Rows(0)("Code_Mane_ID")), CInt(Tbl_Archive.Rows(0)("Type")))
                For j As Integer = 0 To Tbl_Fields.Rows.Count - 1
                    ' The Archive_ID column value is passed as an Object and converted to Guid at
                    ' the call. That method then stores it back as text.
                    Value_Insert_Update(Tbl_Fields.Rows(j)("Archive_ID"), CInt(Tbl_Fields.Rows(j)("Faaliyat_Fields_ID")), Tbl_Fields.Rows(j)("Value").ToString)
                Next
                For j As Integer = 0 To Tbl_File.Rows.Count - 1
                    Add_Image_into_Array(Tbl_File.Rows(j)("File_Sampashi_Shostesho_ID").ToString)
                Next
                Save_Images()
            End If
            Tbl_Archive.Clear()
            Tbl_Fields.Clear()
            Tbl_File.Clear()
            Tbl_Archive.Dispose()
            Tbl_Fields.Dispose()
            Tbl_File.Dispose()
            Adp_Archive.Dispose()
            Adp_Fields.Dispose()
            Adp_File.Dispose()


        Next
        ' Shown once, after every selected order has been processed.
        MsgBox("خروجی ها تهیه شد", MsgBoxStyle.Information, "ثبت فیلد ها")
        Finally
            Cn_Archive.Dispose()
            Cn_Fields.Dispose()
            Cn_File.Dispose()
        End Try
        Finally
            Cn_Dastour.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Writes one archive row into the scratch Access database, using its own connection. Any error
    ''' is shown in a message box and swallowed, so the caller goes on with field values and images
    ''' even when this insert fails.
    ''' </summary>
    Public Sub Insert_into_Archive_Export(ByVal Archive_ID As String, ByVal Dastour_ID As String, ByVal Tarikhe_Ejra_Start As String, ByVal Tarikhe_Ejra_End As String, ByVal Saate_Ejra_Start As String, ByVal Saate_Ejra_End As String, ByVal Zamane_sarf_Shode_be_Daghighe As Integer, ByVal Zamane_sarf_Shode_Koli As String, ByVal Vaziyat As Integer, ByVal Mane_Darad As Integer, ByVal Code_Mane_ID As Integer, Type As Integer)
        Dim Dt As New DataTable

        Dim Cn As New OleDbConnection()
        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
        Dim Cmd As New OleDb.OleDbCommand()
        Dim Adp As New OleDb.OleDbDataAdapter()
        Try
            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn
            Cmd.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"

            Cmd.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID
            Cmd.Parameters.Add("@Dastour_ID", OleDbType.VarChar).Value = Dastour_ID
            ' A size of 10 fits a yyyy/MM/dd date and a size of 5 fits an HH:mm time. OleDb sends
            ' at most Size characters for variable-length types, so longer values are cut short.
            Cmd.Parameters.Add("@Tarikhe_Ejra_Start", OleDbType.VarChar, 10).Value = Tarikhe_Ejra_Start
            Cmd.Parameters.Add("@Tarikhe_Ejra_End", OleDbType.VarChar, 10).Value = Tarikhe_Ejra_End
            Cmd.Parameters.Add("@Saate_Ejra_Start", OleDbType.VarChar, 5).Value = Saate_Ejra_Start
            Cmd.Parameters.Add("@Saate_Ejra_End", OleDbType.VarChar, 5).Value = Saate_Ejra_End
            Cmd.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", OleDbType.BigInt).Value = Zamane_sarf_Shode_be_Daghighe
            Cmd.Parameters.Add("@Zamane_sarf_Shode_Koli", OleDbType.VarChar, 5).Value = Zamane_sarf_Shode_Koli
            Cmd.Parameters.Add("@Vaziyat", OleDbType.SmallInt).Value = Vaziyat
            Cmd.Parameters.Add("@Mane_Darad", OleDbType.SmallInt).Value = Mane_Darad
            Cmd.Parameters.Add("@Code_Mane_ID", OleDbType.BigInt).Value = Code_Mane_ID
            Cmd.Parameters.Add("@Type", OleDbType.SmallInt).Value = Type
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cn.State = ConnectionState.Open Then
                Cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adds one field-value row to the scratch database for the given archive. The name suggests an
    ''' update, but the code only inserts. Like the archive insert, it opens its own connection and
    ''' reports errors in a message box instead of throwing them.
    ''' </summary>
    Public Sub Value_Insert_Update(ByVal Archive_ID As System.Guid, ByVal Faaliyat_Fields_ID As Integer, ByVal Values As String)
        Dim Cn As New OleDbConnection()
        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
        Dim Cmd As New OleDb.OleDbCommand()
        Dim Adp As New OleDb.OleDbDataAdapter()
        Cmd.CommandType = CommandType.Text
        Try
            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn
            ' The brackets keep the column name Value from being read as the SQL keyword.
            Cmd.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,[Value]) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
            Cmd.Parameters.Add("@Faaliyat_Fields_ID", OleDbType.Integer).Value = Faaliyat_Fields_ID
            ' The Guid is stored as its standard 36-character hyphenated text, the same form used
            ' for the archive and order IDs elsewhere in this database.
            Cmd.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString
            ' A Nothing string is sent as an empty string, not as a null.
            Cmd.Parameters.Add("@Value", OleDbType.VarWChar).Value = If(Values, "")
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cn.State = ConnectionState.Open Then
                Cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Resets the scratch area for one order: the export tree is deleted, then recreated with Bank
    ''' and File subfolders and a fresh copy of the template exportvista.mdb from the startup
    ''' folder. The delete must come first, because CopyFile without overwrite throws if the target
    ''' .mdb already exists. The parent File_Send_Server folder is kept, so earlier .ExServer
    ''' outputs survive.
    ''' </summary>
    Private Sub MakeExportFolder()
        Threading.Thread.Sleep(1000)
        If Directory.Exists(Application.StartupPath + "\File_Send_Server\export") Then
            Directory.Delete(Application.StartupPath + "\File_Send_Server\export", True)
        End If

        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export\Bank")
        My.Computer.FileSystem.CopyFile(Application.StartupPath + "\exportvista.mdb", Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export\File")

    End Sub
    ''' <summary>
    ''' Copies the queued images into the export folder and records them in the scratch database,
    ''' then packages that folder. If anything in the main block throws, the Catch block repeats the
    ''' zip, encrypt and cleanup steps, so a package is still produced from whatever was written up
    ''' to that point. An exception inside the Catch block itself leaves this method.
    ''' </summary>
    Private Sub Save_Images()
        Dim MySetting As New MiveRa.Settings
        Dim Cn_Fillpicture_OleDB As New OleDbConnection()
        Cn_Fillpicture_OleDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
        Dim Cmd_Fillpicture_OleDB As New OleDbCommand()
        Dim Adp_Fillpicture_OleDB As New OleDbDataAdapter()
        Cmd_Fillpicture_OleDB.CommandType = CommandType.Text
        Dim tbl As New DataTable
        Dim Cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand()
        Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Temp\")
        Dim aryFi As IO.FileInfo() = di.GetFiles()

        Try

            Dim fi As IO.FileInfo
            Dim Min_Index As Integer
            Dim id As Guid

            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn
            Cn_Fillpicture_OleDB.Open()
            Cmd_Fillpicture_OleDB.CommandType = CommandType.Text
            Cmd_Fillpicture_OleDB.Connection = Cn_Fillpicture_OleDB
            ' Walks the array in order and stops at the first empty slot, so every queued name is
            ' processed exactly once.
            For i = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then Exit For
                Dim Filename As String
                Filename = Arr_Image_Index(i).ToString
                ' Pauses in an attached debugger when one particular file ID comes up. Without a
                ' debugger, this has no effect.
                If Debugger.IsAttached AndAlso Arr_Image_Index(i).ToString = "C679E213-4776-4732-8D0C-05003FFC937D" Then
                    Debugger.Break()
                End If
                ' The source folder comes from the VB registry settings. If the setting is absent,
                ' it is an empty string, and the copy path starts directly with \Files\.
                Dim PathFile As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                ' The overwrite flag is True, so an image already present in the export folder is
                ' replaced rather than raising an error.
                My.Computer.FileSystem.CopyFile(PathFile + "\Files\" + Arr_Image_Index(i).ToString + ".jpg", Application.StartupPath + "\File_Send_Server\export\File\" + Filename + ".jpg", True)
                ' Throws if the queued name is not in GUID form, which sends control to the Catch
                ' block's packaging path.
                id = New Guid(Filename)
                ' The ID column is the 1-based queue position, so the first image gets 1 and the
                ' third gets 3.
                Min_Index = i + 1
                Cmd_Fillpicture_OleDB.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID,Exten,ID) values ('" + id.ToString + "','" + Archive_ID.ToString + "','" + ".jpg" + "'," + Min_Index.ToString + ") "
                Cmd_Fillpicture_OleDB.ExecuteNonQuery()
            Next
            If Cn_Fillpicture_OleDB.State = ConnectionState.Open Then
                Cn_Fillpicture_OleDB.Close()
            End If
            Dim StartPath As String
            Dim ZipPath As String
            StartPath = Application.StartupPath + "\File_Send_Server\export"
            ZipPath = Application.StartupPath + "\File_Send_Server" + "\vista.zip"
            ' CreateFromDirectory throws when the target zip already exists, so any leftover
            ' vista.zip is removed first.
            If File.Exists(Application.StartupPath + "\File_Send_Server" + "\vista.zip") Then
                File.Delete(Application.StartupPath + "\File_Send_Server" + "\vista.zip")
            End If
            ' The zip holds both the Bank database and the File images, since it is built from the
            ' whole export folder.
            ZipFile.CreateFromDirectory(StartPath, ZipPath)

            Dim MyGuid As System.Guid
            MyGuid = New System.Guid
            MyGuid = System.Guid.NewGuid
            ' Renames the zip to a name built from a fresh GUID, so the intermediate file never
            ' collides with an earlier one.
            File.Move(Application.StartupPath + "\File_Send_Server" + "\vista.zip", Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export")
            Dim CurrTimeHHmm2 As Date
            CurrTimeHHmm2 = Date.Now
            Dim strFormathhmm2 As String
            strFormathhmm2 = "HH:mm"
            Try
                Dim Crypt_key As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim Enc As New EncryptDecrypt.MyEncryptor(Crypt_key)
                ' The output name joins the parts of Create_Date and the HH:mm time. For a time of
                ' 09:05, Right("00"+"09",2) gives 09 and Right("00"+"09:05",2) gives 05, so the
                ' name becomes yyyyMMdd0905 followed by a space, the archive ID and
                ' vista.ExServer.
                Enc.Encrypt(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export", Application.StartupPath + "\File_Send_Server\" + Strings.Left(Create_Date(), 4) + Strings.Right(Strings.Left(Create_Date(), 7), 2) + Strings.Right(Create_Date(), 2) + Strings.Right("00" + Strings.Left(CurrTimeHHmm2.ToString(strFormathhmm2), 2), 2) + Strings.Right("00" + CurrTimeHHmm2.ToString(strFormathhmm2), 2) + " " + Archive_ID.ToString + "vista" + ".ExServer")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The unencrypted .Export file is removed whether or not encryption succeeded, because
            ' an encryption error is only shown and does not stop the method.
            If File.Exists(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export") Then
                File.Delete(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export")
            End If

            ' Removes the scratch tree once it is packaged. The next order's MakeExportFolder
            ' builds it again.
            Directory.Delete(Application.StartupPath + "\File_Send_Server\export", True)
        Catch ex As Exception
            ' From here on, this repeats the success path so that a partial package is still
            ' written after a failure during copying or inserting.
            If Cn_Fillpicture_OleDB.State = ConnectionState.Open Then
                Cn_Fillpicture_OleDB.Close()
            End If
            Dim StartPath As String
            Dim ZipPath As String
            StartPath = Application.StartupPath + "\File_Send_Server\export"
            ZipPath = Application.StartupPath + "\File_Send_Server" + "\vista.zip"
            If File.Exists(Application.StartupPath + "\File_Send_Server" + "\vista.zip") Then
                File.Delete(Application.StartupPath + "\File_Send_Server" + "\vista.zip")
            End If
            ZipFile.CreateFromDirectory(StartPath, ZipPath)

            Dim MyGuid As System.Guid
            MyGuid = New System.Guid
            MyGuid = System.Guid.NewGuid
            File.Move(Application.StartupPath + "\File_Send_Server" + "\vista.zip", Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export")
            Dim CurrTimeHHmm2 As Date
            CurrTimeHHmm2 = Date.Now
            Dim strFormathhmm2 As String
            strFormathhmm2 = "HH:mm"
            Try
                Dim Crypt_key As String = "YOUR_ENCRYPTION_PASSWORD"
                Dim Enc As New EncryptDecrypt.MyEncryptor(Crypt_key)
                Enc.Encrypt(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export", Application.StartupPath + "\File_Send_Server\" + Strings.Left(Create_Date(), 4) + Strings.Right(Strings.Left(Create_Date(), 7), 2) + Strings.Right(Create_Date(), 2) + Strings.Right("00" + Strings.Left(CurrTimeHHmm2.ToString(strFormathhmm2), 2), 2) + Strings.Right("00" + CurrTimeHHmm2.ToString(strFormathhmm2), 2) + " " + Archive_ID.ToString + "vista" + ".ExServer")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
            If File.Exists(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export") Then
                File.Delete(Application.StartupPath + "\File_Send_Server\vista" + MyGuid.ToString + ".Export")
            End If

            Directory.Delete(Application.StartupPath + "\File_Send_Server\export", True)
        Finally
            If Cn.State = ConnectionState.Open Then
                Cn.Close()
            End If


        End Try

    End Sub
    ''' <summary>
    ''' Puts the name into the first empty slot of Arr_Image_Index. When all 101 slots are taken,
    ''' the loop finds no empty slot and the name is silently left out.
    ''' </summary>
    Private Sub Add_Image_into_Array(ByVal ImageName As String)
        Try
            For i As Integer = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then
                    Arr_Image_Index(i) = ImageName
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns today's date in the Persian calendar as yyyy/MM/dd, padding single-digit months and
    ''' days with a zero. For example, month 3 becomes 03. If an exception occurs, it shows a
    ''' message and returns Nothing.
    ''' </summary>
    Function Create_Date() As String
        Dim Str_Create_Date As String
        Dim day As String
        Dim month As String
        Dim Year As String
        Try


            ' The integer year is converted implicitly into the String variable, so the
            ' concatenation below joins text.
            Year = objPersian.GetYear(Now.Date)
            month = objPersian.GetMonth(Now.Date)
            If month.ToString.Length < 2 Then
                month = "0" + month
            End If
            day = objPersian.GetDayOfMonth(Now.Date)
            If day.ToString.Length < 2 Then
                day = "0" + day
            End If
            Str_Create_Date = Year + "/" + month + "/" + day
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Str_Create_Date
    End Function
    ''' <summary>
    ''' Fills both range boxes with today's Persian date, so by default the export covers orders
    ''' issued today.
    ''' </summary>
    Private Sub FrmAdminExport_Ejra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date

    End Sub
End Class
