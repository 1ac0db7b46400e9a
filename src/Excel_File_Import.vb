' Reads one worksheet of an Excel workbook into a DataTable through the Jet OLE DB provider, shows
' it in a grid, and writes its rows to SQL Server. There are two import paths. One reads grid
' cells by column titles the user types, looks up a Faaliyat_ID and a Vista_Tag per row, and
' inserts through StoredProcedure2. The other walks myDT by column position and, for each row,
' inserts a record, an Archive_Tbl row, field values and image records. On that path the index
' field carries the current row, so the helpers read whatever row index points to. Each database
' call opens and closes its own connection.
Imports System.Data.SqlClient
Public Class Excel_File_Import
    ''' <summary>
    ''' Holds the rows of the last sheet read; ExcelToDataTable replaces it with a new table on each
    ''' read, and the positional import path reads it by row and column number.
    ''' </summary>
    Dim myDT As New DataTable

    ''' <summary>
    ''' Row of myDT that inset_dasturat, insert_to_Archive, insert_fields and insert_images read;
    ''' insert sets it before each call, so these helpers give correct rows only when run from that
    ''' loop.
    ''' </summary>
    Public index As Integer = 0
    ''' <summary>
    ''' Counts successful StoredProcedure2 calls in one run of insert; it is raised before the
    ''' archive step, so a row whose archive or image inserts fail is still counted.
    ''' </summary>
    Private Added_Count As Integer = 0

    ''' <summary>
    ''' Nothing in this class assigns Mojri_Name, Profile_ID or Gajet_ID; they hold Nothing or 0
    ''' until set from outside, and are read after the selection dialog and when inserting through
    ''' BtnAdd_DastureAmal_Click.
    ''' </summary>
    Public Mojri_Name As String
    Public Profile_ID As Integer
    Public Gajet_ID As Integer
    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        MsgBox("ترتیب اولویت فیلد ها به صورت 'تاریخ / کد هماهنگی / کد پی ام' باید باشد")
        ' Rows.Count is taken once when the loop starts, so removing row 0 that many times empties
        ' the grid before a new file is shown.
        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            RadGridView1.Rows.Remove(RadGridView1.Rows(0))
        Next

        MsgBox("ابتدا فایل اکسل مورد نظر را به صورت دستی اجرا نمایید")
        Me.Cursor = Cursors.WaitCursor
        OpenFileDialog1.ShowDialog()
        ' Only FileName is tested, not the dialog result, so the sheet is read whenever FileName
        ' is non-empty.
        If OpenFileDialog1.FileName <> "" Then
            ExcelToDataTable()
        End If
        ' An empty table leaves the grid as it was just cleared, with no new binding.
        If myDT.Rows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            RadGridView1.DataSource = myDT
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens the chosen workbook, asks for a sheet name and fills a fresh myDT with every row of
    ''' that sheet; any failure is shown in a message and the cursor is restored.
    ''' </summary>
    Private Sub ExcelToDataTable()

        Me.Cursor = Cursors.WaitCursor
        Dim sSQL As String
        Dim myStr As String
        Dim sPath As String = OpenFileDialog1.FileName
        Dim i As Integer = 0
        Dim mychar As Char = ""
        For i = sPath.Length - 1 - 4 To sPath.Length - 1
            mychar = sPath.Substring(i, 1)
            If mychar = "." Then
                sPath = sPath.Remove(i)
                Exit For
            End If
        Next

        For i = sPath.Length - 1 To 0 Step -1
            mychar = sPath.Substring(i, 1)
            If mychar = "\" Then
                sPath = sPath.Substring(i + 1)
                Exit For
            End If
        Next

        ' Jet 4.0 with Excel 8.0 reads .xls workbooks and by default treats the sheet's first row
        ' as column headers, which become the column names that BtnAdd_DastureAmal_Click looks up
        ' by title.
        myStr = "PROVIDER=MICROSOFT.JET.OLEDB.4.0; EXTENDED PROPERTIES=EXCEL 8.0; DATA SOURCE= "
        myStr &= OpenFileDialog1.FileName & ";"
        ' Any "]" in the typed name is removed so it cannot end the bracketed identifier, and "$"
        ' is added to name a worksheet; typing "Data]" gives SELECT * FROM[Data$].
        sSQL = "SELECT * FROM[" & Replace(InputBox("لطفا نام شیت را وارد کنید", "Excel Sheet", "sheet1"), "]", "") & "$]"
        Dim dbConn As New System.Data.OleDb.OleDbConnection(myStr)
        Dim da As New System.Data.OleDb.OleDbDataAdapter(sSQL, dbConn)

        Try
            ' A new table is made before Fill, so rows from an earlier file are never merged with
            ' this one.
            myDT = New DataTable
            da.TableMappings.Add("Table", "DataTable")
            da.Fill(myDT)
            dbConn.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "خواندن فایل اکسل")
            dbConn.Close()
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the positional import over every row of myDT and then reports how many records were
    ''' added; with no rows it reports 0.
    ''' </summary>
    Private Sub insert()

        Added_Count = 0
        For i As Integer = 0 To myDT.Rows.Count - 1
            index = i
            inset_dasturat()
        Next
        MsgBox("record add " & Added_Count)
    End Sub

    ''' <summary>
    ''' Inserts one record for row index through StoredProcedure2 with mostly fixed values. Only
    ''' columns 0 and 3 of the row are used. The new Dastour_ID is passed on so the archive row
    ''' links to this record.
    ''' </summary>
    Private Sub inset_dasturat()

        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Try
            Dim Dastour_ID As Guid = Guid.NewGuid
            sqlcmd = New SqlCommand
            sqlconn.Open()

            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandText = "StoredProcedure2"

            sqlcmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            sqlcmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = 3
            sqlcmd.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Personal_ID
            sqlcmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Profile_ID
            sqlcmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = "1394/03/05"
            sqlcmd.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar, 5).Value = "08:05"
            sqlcmd.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = 1
            sqlcmd.Parameters.Add("@Noe_Dastour", SqlDbType.Int).Value = 1
            ' Columns are read by position: 3 gives the PM code and 0 the tag. A sheet with fewer
            ' than four columns throws here, which is caught below, and the row is neither
            ' inserted nor counted.
            sqlcmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = myDT.Rows(index).Item(3).ToString
            sqlcmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = myDT.Rows(index).Item(0).ToString
            sqlcmd.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit).Value = True
            sqlcmd.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt).Value = 0
            sqlcmd.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = 2
            sqlcmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = 0
            sqlcmd.Parameters.Add("@Code_Mane_ID", SqlDbType.Int).Value = 0
            sqlcmd.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit).Value = False

            ' The archive step runs only after this insert succeeds; a failure jumps to the Catch
            ' and skips both the count and the archive.
            sqlcmd.ExecuteNonQuery()
            Added_Count += 1
            insert_to_Archive(Dastour_ID)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds an Archive_Tbl row for the record, using columns 16 to 18 of row index for the start
    ''' time, end time and duration. When the insert succeeds it adds the field values and images
    ''' under the same new Archive_ID.
    ''' </summary>
    Private Sub insert_to_Archive(ByVal Dastour_ID As Guid)
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim sql As String

        Try
            Dim Archive_ID As Guid = Guid.NewGuid
            sqlconn.Open()
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"
            sqlcmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            sqlcmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            sqlcmd.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = "1394/03/05"
            sqlcmd.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = "1394/03/05"
            ' The parameter size is 5, so at most five characters of each time cell, such as
            ' "08:30", are sent.
            sqlcmd.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = myDT.Rows(index).Item(16).ToString
            sqlcmd.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = myDT.Rows(index).Item(17).ToString
            ' Reads column 18 as hours before the ":" and the last two characters as minutes:
            ' "01:45" gives 105, a value with no ":" gives its minutes alone, and a non-numeric
            ' part gives 0.
            sqlcmd.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = Val(Strings.Left(myDT.Rows(index).Item(18).ToString, Math.Max(InStr(myDT.Rows(index).Item(18).ToString, ":") - 1, 0))) * 60 + Val(Strings.Right(myDT.Rows(index).Item(18).ToString, 2))
            ' The raw duration text is stored beside the minute count worked out on the line
            ' above.
            sqlcmd.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = myDT.Rows(index).Item(18).ToString

            sqlcmd.Parameters.Add("@Vaziyat", SqlDbType.Bit).Value = 1
            sqlcmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = 0
            sqlcmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = 1
            sqlcmd.Parameters.Add("@Type", SqlDbType.Bit).Value = 0

            sqlcmd.ExecuteNonQuery()
            ' Both child inserts run only after the archive row exists; each opens its own
            ' connection and catches its own errors.
            insert_fields(Archive_ID)
            insert_images(Archive_ID)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores twelve yes/no values for the archive row, one per field id from 126 to 137. They are
    ''' read from sheet columns 4 to 15 in step, so field 126 takes column 4 and field 137 takes
    ''' column 15.
    ''' </summary>
    Private Sub insert_fields(ByVal Archive_id As Guid)
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim j As Integer = 4
        Try
            sqlconn.Open()
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Connection = sqlconn
            For i As Integer = 126 To 137 '126 avalin id dar field hast
                ' The same command object is reused for every field, so its parameters are cleared
                ' first; adding "@Faaliyat_Fields_ID" again without clearing would give the
                ' command duplicate parameters.
                sqlcmd.Parameters.Clear()
                sqlcmd.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
                sqlcmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = i
                sqlcmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_id

                ' The cell text is compared as a number, so "1" gives True, and any other number,
                ' empty or non-numeric text gives False.
                If Val(myDT.Rows(index).Item(j).ToString) = 1 Then
                    sqlcmd.Parameters.Add("@Value", SqlDbType.Bit).Value = True
                Else
                    sqlcmd.Parameters.Add("@Value", SqlDbType.Bit).Value = False
                End If

                j += 1
                ' An exception on any field stops the loop, and values already inserted for
                ' earlier fields stay in the table.
                sqlcmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies two images for row index into the settings folder under new Guid names and records
    ''' each copy against the archive row.
    ''' </summary>
    Private Sub insert_images(ByVal Archive_id As Guid)
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim dt As New DataTable
        Try
            sqlconn.Open()
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Connection = sqlconn
            Dim FilePath As String
            Dim File_ID As Guid

            For i As Integer = 0 To 1
                File_ID = Guid.NewGuid
                ' The file name is column 1 left-padded with zeros to five characters (longer
                ' values keep their last five), then "0" and the image number; column 1 "42" gives
                ' "0004201" and "0004202".
                FilePath = Strings.Right("00000" & myDT.Rows(index).Item(1).ToString, 5) & "0" & (i + 1)
                FilePath = ("F:\0_Vista Project\Input Program\PicFile\" & FilePath) + ".jpg"
                ' GetSetting reads the stored folder path from the VB application settings store;
                ' the copy goes into its Files subfolder, and an existing file with that name is
                ' overwritten.
                Dim savepath As String = GetSetting("Vista_proj_1", "MySettings", "PathFile")
                ' The file is copied before its row is inserted. If the first image is missing,
                ' the exception ends the loop and the second image is not tried.
                My.Computer.FileSystem.CopyFile(FilePath, (savepath & "\Files\" & File_ID.ToString & ".jpg"), True)
                sqlcmd = New SqlCommand
                sqlcmd.Connection = sqlconn
                sqlcmd.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID) values (@File_Sampashi_Shostesho_ID,@Archive_ID) "
                sqlcmd.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier).Value = File_ID
                sqlcmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_id
                sqlcmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selection dialog only when the current user's ACL grants the add command for this
    ''' form. After an OK it shows Mojri_Name and enables the add button, which Load leaves
    ''' disabled, so a selection must come before BtnAdd_DastureAmal_Click can run.
    ''' </summary>
    Private Sub BtnEntekhabeKarmand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntekhabeKarmand.Click
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تاریخچه_منهول, ACL.Enum_Command.اضافه) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
        Else
            FrmEntekhabeMojri.Dastor_type = FrmEntekhabeMojri.Enum_dastor_type.کلی
            If FrmEntekhabeMojri.ShowDialog() = Windows.Forms.DialogResult.OK Then
                RadTextBox1.Text = Mojri_Name
                BtnAdd_DastureAmal.Enabled = True
            End If
        End If
    End Sub

    Private Sub Excel_File_Import_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Installs a Persian localization provider for Telerik grids through the shared
        ' CurrentProvider property when the form loads.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New MiveRa.PersianRGLP()
        BtnAdd_DastureAmal.Enabled = False
    End Sub

    ''' <summary>
    ''' The three text boxes hold column titles, which must match the sheet's header names. Each
    ''' grid row is matched to a Faaliyat_ID by its coordination-code cell and to a Vista_Tag by its
    ''' PM code, then inserted with the chosen profile and gadget ids.
    ''' </summary>
    Private Sub BtnAdd_DastureAmal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd_DastureAmal.Click
        Dim calendar As New System.Globalization.PersianCalendar
        Dim Pmcode As String = ""
        Dim Faaliyat_ID As Integer
        Dim Vista_Tag As String = ""
        Dim Task_Date As String = ""
        Dim sdateEjra As String
        Dim i As Integer = 0
        Try
            If TxtPMcodeTItle.Text = "" Or TxtFaaliyatTitle.Text = "" Or TxtDateTitle.Text = "" Then
                MsgBox("وارد نمودن عنوان فیلد   ''کد پی ام، کد هماهنگی فعالیت، تاریخ'' الزامی می باشد", MsgBoxStyle.Exclamation, "سطح دسترسی")

                Exit Sub
            End If

            ' Hour and minute are not zero-padded, so 9:05 gives "9:5". The same time is stamped
            ' on every row of this run.
            sdateEjra = Now.Hour & ":" & Now.Minute
            For index2 As Integer = 0 To RadGridView1.Rows.Count - 1
                Dim Dastour_ID As Guid = Guid.NewGuid
                ' A title that matches no column, or an empty cell whose Value is Nothing, throws
                ' here. The outer Catch then ends the loop with a general message, and rows
                ' inserted before it remain.
                Pmcode = RadGridView1.Rows(index2).Cells(TxtPMcodeTItle.Text).Value.ToString
                ' An unknown PM code gives an empty tag, and the row is still inserted.
                Vista_Tag = Get_Vista_Tag(Pmcode)
                ' Get_Faaliyat_ID returns a string, and nothing when the code has no match, in
                ' which case the row is skipped and not counted.
                Dim Faaliyat_Text As String = Get_Faaliyat_ID(RadGridView1.Rows(index2).Cells(TxtFaaliyatTitle.Text).Value.ToString)
                If String.IsNullOrEmpty(Faaliyat_Text) Then Continue For
                ' Implicit String-to-Integer conversion; text that is not a whole number throws,
                ' and the outer Catch ends the run.
                Faaliyat_ID = Faaliyat_Text
                Task_Date = RadGridView1.Rows(index2).Cells(TxtDateTitle.Text).Value.ToString
                insert_into_Dastour_Tbl(Dastour_ID, Faaliyat_ID, FrmBazres.Current_Profile_ID, Profile_ID, sdateEjra, Gajet_ID, 1, Pmcode, Vista_Tag, True, 0, 1, False, 0, False, Task_Date)
                ' i counts calls to insert_into_Dastour_Tbl. That method catches its own errors,
                ' so a call whose insert was shown as failed is counted too.
                i += 1
            Next


            MsgBox(i & " تعداد دستورکار به ثبت رسیده :  ", MsgBoxStyle.Information, "دستور کار")
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت اطلاعات، ممکن است عنوان فیلدهای مربوطه را درست وارد نکرده باشید، لطفا بررسی نمایید و دوباره انجام دهید", MsgBoxStyle.Exclamation, "دستور کار")
        End Try
    End Sub


    ''' <summary>
    ''' Returns the Vista_Tag of the first matching row, or "" when the PM code has no match; after
    ''' a database error it shows the message and returns Nothing.
    ''' </summary>
    Public Function Get_Vista_Tag(ByVal PM_Code As String) As String


        Dim DT As New DataTable
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Try

            sqlconn.Open()
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            sqlcmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            da.SelectCommand = sqlcmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(DT)
            ' The adapter has already copied the rows into DT, so the connection can be closed
            ' before the result is read.
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
            If DT.Rows.Count > 0 Then
                Get_Vista_Tag = DT.Rows(0).Item(0).ToString
            Else
                Get_Vista_Tag = ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try


    End Function
    ''' <summary>
    ''' Returns the Faaliyat_ID of the first matching row as text; after a database error it also
    ''' returns Nothing, which the caller treats like no match.
    ''' </summary>
    Public Function Get_Faaliyat_ID(ByVal Code_Hamahangsazi As String) As String

        Dim DT As New DataTable
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Try

            sqlconn.Open()
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandText = "select Faaliyat_ID from Faaliyat_Tbl where Code_Hamahangsazi=@Code_Hamahangsazi"
            sqlcmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar).Value = Code_Hamahangsazi
            da.SelectCommand = sqlcmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(DT)
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
            If DT.Rows.Count > 0 Then
                Get_Faaliyat_ID = DT.Rows(0).Item(0).ToString
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Sends one record to StoredProcedure2 using the caller's values, with Task_Date as
    ''' Tarikhe_Sodour, limited to 10 characters. Errors are shown and swallowed, so callers cannot
    ''' tell if the insert failed.
    ''' </summary>
    Public Sub insert_into_Dastour_Tbl(ByVal Dastour_ID As Guid, ByVal Faaliyat_ID As Integer, ByVal Sader_Konande_Personal_ID As Integer, ByVal Profile_ID As Integer, ByVal Saate_Sodour As String, ByVal Gajet_ID As Integer, ByVal Noe_Dastour As Integer, ByVal PM_Code As String, ByVal Vista_Tag As String, ByVal Code_PM_SaderShode_Estandard_Mibashad As Boolean, ByVal Shomare_Record_File_Excel As Integer, ByVal Vaziyat As Integer, ByVal Mane_Darad As Boolean, ByVal Code_Mane_ID As Integer, ByVal Tavasote_mojriha_bargiri_shod As Boolean, ByVal Task_Date As String)

        Dim da As New SqlDataAdapter
        Dim sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim sqlcmd As New SqlCommand

        Try
            sqlcmd = New SqlCommand

            sqlconn.Open()

            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandText = "StoredProcedure2"

            sqlcmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            sqlcmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            sqlcmd.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            sqlcmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            sqlcmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Task_Date
            sqlcmd.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar, 5).Value = Saate_Sodour
            sqlcmd.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            sqlcmd.Parameters.Add("@Noe_Dastour", SqlDbType.Int).Value = Noe_Dastour
            sqlcmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            sqlcmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            sqlcmd.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit).Value = True
            sqlcmd.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt).Value = Shomare_Record_File_Excel
            sqlcmd.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = Vaziyat
            sqlcmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = Code_Mane_ID
            sqlcmd.Parameters.Add("@Code_Mane_ID", SqlDbType.Int).Value = Code_Mane_ID
            sqlcmd.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit).Value = False

            sqlcmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the positional import over the rows currently in myDT.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click

        insert()

    End Sub

    Private Sub RadGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadGridView1.Click

    End Sub
End Class
