' Imports pipe inspection results from an Excel sheet into a grid, checks each row against the
' pipe network and the file system, and saves rows to SQL Server and two Access databases. Load
' fills the operation dropdown. BtnImport reads a sheet the user names into myDT and binds it to
' RadGridView1. RadButton1 colours cells whose manhole pair or files cannot be found, and
' BtnAdd_DastureAmal saves each row whose pipe is found and whose video and report files exist.
' For each saved row the inspection record is inserted first, then two document records with their
' copied files, then the defect rows from a second workbook, then the grade in both VideoMetri
' tables. Three Failed flags carry each insert's outcome back to the caller, which then skips the
' row or deletes the copied file.
#Region "Imports"
Imports System.Data.OleDb
Imports System.IO
Imports ACL.ZaldenixException
Imports ACL.Vista_Tables
Imports ACL.VistaDataACL
#End Region
Public Class FrmMostanadatelooleExcel


#Region "Class Objects"

    ''' <summary>
    ''' One lookup object is reused for every row. Its two manhole code properties are set just
    ''' before each Fun_JoinPipe_Manhool_Select_By_CodePM call, so each lookup uses the codes of the
    ''' row being processed.
    ''' </summary>
    Dim ObjSelectJoinPipe_Manhool As New SelectJoinPipe_Manhool

#End Region
#Region "Class Variables"

    ''' <summary>
    ''' Holds the last sheet read. BtnImport binds it to the grid, and WrcDetail later assigns a new
    ''' table to this field for each defect workbook it reads. The grid keeps the table object it
    ''' was bound to, because only the field is reassigned.
    ''' </summary>
    Dim myDT As New DataTable
    Public index As Integer = 0
    ''' <summary>
    ''' Shown in RadTextBox1 once the selection dialog returns OK.
    ''' </summary>
    Public MojriLoole_Name As String
    ''' <summary>
    ''' Passed by position into the Sader_Konande_Personal_ID parameter of the inspection insert.
    ''' </summary>
    Public ProfileLoole_ID As Integer
    Public GajetLoole_ID As Integer

    ''' <summary>
    ''' True only while the most recent CellClick landed on a data cell. The MouseUp handler reads
    ''' it to decide whether the export menu may open.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' Each of these three flags is set True when its insert method starts and is cleared only
    ''' after ExecuteNonQuery returns, so the caller sees True after any exception.
    ''' </summary>
    Dim SabtLoole_Failed As Boolean = False
    Dim Mostanad_Failed As Boolean = False
    Dim WrcDetail_Failed As Boolean = False

#End Region

#Region "Form Opetions"
    Private Sub FrmMostanadatelooleExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        MyBase.Load
        Show_AmaliyateLoole_List()
    End Sub

    Private Sub Show_AmaliyateLoole_List()

        Dim ObjClsAmaliyateLoole_Tbl As New ClsAmaliyateLoole_Tbl
        Dim Dt1 As New DataTable
        Try
            ' The title is displayed and the ID becomes SelectedValue, which the save and check
            ' handlers read as an Integer. If loading fails the dropdown stays empty, and both
            ' handlers then stop with a message because its Text is empty.
            DrpAmaliyateLoole.DataSource = ObjClsAmaliyateLoole_Tbl.Fun_AmaliyatLoole_Tbl_Select_ALL
            DrpAmaliyateLoole.DisplayMember = "AmaliyatLoole_Title"
            DrpAmaliyateLoole.ValueMember = "AmaliyatLoole_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub

    Private Sub BtnEntekhabeKarmand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        BtnEntekhabeKarmand.Click
        ' The ACL is checked before the selection dialog opens. Without the add right on this form
        ' entry the handler exits, and the save button stays disabled.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تاریخچه_منهول, ACL.Enum_Command.اضافه) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmEntekhabeMojriExcelLoole.Dastor_type = FrmEntekhabeMojriExcelLoole.Enum_dastor_type.کلی
        ' Only an OK result enables the save button, so saving can start only after a selection
        ' has been made through this dialog.
        If FrmEntekhabeMojriExcelLoole.ShowDialog = Windows.Forms.DialogResult.OK Then
            RadTextBox1.Text = MojriLoole_Name
            Me.BtnAdd_DastureAmal.Enabled = True
        End If
    End Sub

    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        ' Empties the grid by removing the top row once per row present. This happens before the
        ' file dialog, so cancelling the dialog still leaves the grid empty.
        For i As Integer = 0 To Me.RadGridView1.Rows.Count - 1
            Me.RadGridView1.Rows.Remove(Me.RadGridView1.Rows(0))
        Next

        If Me.OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        If OpenFileDialog1.FileName <> "" Then
            ExcelToDataTable()
        End If
        ' The sheet is bound, and the check button enabled, only when at least one row was read. A
        ' failed read leaves myDT as a new empty table, so nothing is bound.
        If myDT.Rows.Count > 0 Then
            Cursor = Cursors.WaitCursor
            Me.RadGridView1.DataSource = myDT
            Cursor = Cursors.Default
            Me.RadButton1.Enabled = True
        End If

    End Sub

    Private Sub ExcelToDataTable()
        Cursor = Cursors.WaitCursor
        Dim sqlquary As String
        Dim curまでのフォルダ As String = OpenFileDialog1.FileName '★取得したパス
        Dim i As Integer = 0
        Dim tmpStr As Char
        Dim Provider As String
        ' Looks for a dot only among the last five characters, which covers extensions of up to
        ' four letters. For C:\data\pipes.xls (length 17), i runs from 12 to 16, finds the dot at
        ' 13 and cuts the string to C:\data\pipes.
        For i = curまでのフォルダ.Length - 1 - 4 To curまでのフォルダ.Length - 1
            tmpStr = curまでのフォルダ.Substring(i, 1)
            If tmpStr = "." Then
                curまでのフォルダ = curまでのフォルダ.Remove(i)
                Exit For
            End If
        Next
        ' Walks back to the last backslash and keeps what follows it, so C:\data\pipes becomes
        ' pipes.
        For i = curまでのフォルダ.Length - 1 To 0 Step -1
            tmpStr = curまでのフォルダ.Substring(i, 1)
            If tmpStr = "\" Then
                curまでのフォルダ = curまでのフォルダ.Substring(i + 1)
                Exit For
            End If
        Next
        ' Jet 4.0 with the Excel 8.0 extended property opens the workbook as a database whose
        ' tables are its sheets.
        Provider = "PROVIDER=MICROSOFT.JET.OLEDB.4.0; " & "EXTENDED PROPERTIES=EXCEL 8.0; " & "DATA SOURCE= "
        Provider += OpenFileDialog1.FileName & ";"
        ' A sheet is addressed as its name plus $ inside brackets. The user types the name, with
        ' sheet1 as the default, which gives SELECT * FROM[sheet1$].
        sqlquary = "SELECT * FROM[" & InputBox("لطفا نام شیت را وارد کنید", "Excel Sheet", "sheet1") & "$]"
        Dim Connection As New OleDbConnection(Provider)
        Dim myDataAdapter As New OleDbDataAdapter(sqlquary, Connection)

        Try
            ' A fresh table is created before Fill, so a failed read leaves myDT empty rather than
            ' holding the previous sheet. Fill opens and closes the connection by itself.
            myDT = New DataTable
            myDataAdapter.TableMappings.Add("Table", "DataTable")
            myDataAdapter.Fill(myDT)
            Connection.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "خواندن فایل اکسل")
            Connection.Close()
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub BtnAdd_DastureAmal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        BtnAdd_DastureAmal.Click
        ProgressBar1.Visible = True
        ' A blank dropdown stops the handler before any row is touched.
        If DrpAmaliyateLoole.Text = "" Then
            MsgBox("نوع عملیات انتخاب نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        Dim AmaliyatLoole_ID As Integer = DrpAmaliyateLoole.SelectedValue


        Dim Dt_Loole As New DataTable
        ProgressBar1.Maximum = RadGridView1.Rows.Count
        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            ProgressBar1.Value = i
            ' Grid columns by position: 0 and 1 manhole codes, 2 date, 3 notes, 4 operating rate
            ' (also written as the grade), 5 video path, 6 report path, 7 inventory rate, 8
            ' videometry length, 9 diameter, 10 material, 11 defect workbook path.
            Dim PMCode_Ebteda As String = RadGridView1.Rows(i).Cells(0).Value
            Dim PMCode_Enteha As String = RadGridView1.Rows(i).Cells(1).Value

            Dim Tarikh As String = RadGridView1.Rows(i).Cells(2).Value
            Dim Tozihat As String = Convert.ToString(RadGridView1.Rows(i).Cells(3).Value)
            ' Val reads leading digits and ignores what follows, so "12 m" becomes 12 and "abc"
            ' becomes 0 instead of throwing.
            Dim Operating_Rate As Integer = Val(RadGridView1.Rows(i).Cells(4).Value)
            Dim Inventory_Rate As Integer = Val(RadGridView1.Rows(i).Cells(7).Value)
            Dim Videometry_length As Double = Val(RadGridView1.Rows(i).Cells(8).Value)
            Dim PipeDiameter As Double = Val(RadGridView1.Rows(i).Cells(9).Value)
            Dim PipeMaterial As String = RadGridView1.Rows(i).Cells(10).Value
            ObjSelectJoinPipe_Manhool.PMcode_Ebteda = PMCode_Ebteda
            ObjSelectJoinPipe_Manhool.PMCode_Enteha = PMCode_Enteha
            Dt_Loole = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_CodePM
            If Dt_Loole.Rows.Count > 0 Then
                Dim SAbtLoole_ID As Guid = Guid.NewGuid
                ' Only the first matching pipe is used. Its OBJECTID is converted from text to
                ' Double.
                Dim Loole_ID As Double = Dt_Loole.Rows(0)("OBJECTID").ToString
                ' Holds the pipe's L_ID text. By position it fills the L_ID parameter, while
                ' ProfileLoole_ID fills Sader_Konande_Personal_ID.
                Dim Sader_Konande_Personal_ID As String = Dt_Loole.Rows(0)("L_ID").ToString
                ' Convert.ToString turns an empty cell into an empty path, for which File.Exists
                ' returns False.
                If Not File.Exists(Convert.ToString(RadGridView1.Rows(i).Cells(5).Value)) OrElse Not File.Exists(Convert.ToString(RadGridView1.Rows(i).Cells(6).Value)) Then
                    MsgBox("فایل ویدئو یا گزارش یافت نشد", MsgBoxStyle.Critical, "یافت نشد")
                    Continue For
                End If

                insert_into_AmaliyatLooleSabt_Tbl(SAbtLoole_ID, Loole_ID, PMCode_Ebteda, PMCode_Enteha, Tarikh, AmaliyatLoole_ID, Tozihat, ProfileLoole_ID, Sader_Konande_Personal_ID, Operating_Rate, Inventory_Rate, Videometry_length, PipeDiameter, PipeMaterial)
                ' A failed inspection insert ends the row here, so no documents, defect rows or
                ' grades are written for it.
                If SabtLoole_Failed Then Continue For

                ' Each document gets its own GUID, which serves both as its record key and as the
                ' copied file's name under MostanadatLoole.
                Dim Guid_Mostanad As Guid = Guid.NewGuid
                Dim Namefile As String = "ویدئو متری"
                Dim PMfile As String = Tarikh
                ' The extension is the last four characters of the path: C:\v\run1.mp4 gives .mp4.
                Dim Extention As String = Strings.Right(RadGridView1.Rows(i).Cells(5).Value, 4)
                ' PathFile comes from this application's VB registry settings. It is the root for
                ' the copied documents and for one of the two VideoMetri databases.
                Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                ' Nothing here catches a failed copy. A missing video or report file is reported
                ' before this row's record is written, and the row is skipped.
                FileCopy(RadGridView1.Rows(i).Cells(5).Value, Path & "\MostanadatLoole\" & Guid_Mostanad.ToString & Extention)
                insert_into_AmaliyatLooleMostanad_Tbl(Guid_Mostanad, SAbtLoole_ID, Namefile, PMfile, Extention)
                ' Deleting the copy when its record insert failed keeps files out of the folder
                ' that no record points to.
                If Mostanad_Failed Then File.Delete(Path & "\MostanadatLoole\" & Guid_Mostanad.ToString & Extention)

                ' The report file goes through the same steps as the video, reusing the variables
                ' with a new GUID.
                Guid_Mostanad = Guid.NewGuid
                Namefile = "گزارش ویدئو متری"
                PMfile = Tarikh
                Extention = Strings.Right(RadGridView1.Rows(i).Cells(6).Value, 4)
                FileCopy(RadGridView1.Rows(i).Cells(6).Value, Path & "\MostanadatLoole\" & Guid_Mostanad.ToString & Extention)
                insert_into_AmaliyatLooleMostanad_Tbl(Guid_Mostanad, SAbtLoole_ID, Namefile, PMfile, Extention)
                If Mostanad_Failed Then File.Delete(Path & "\MostanadatLoole\" & Guid_Mostanad.ToString & Extention)

                ' WrcDetail reads sheet1 of the workbook named in column 11 and links every defect
                ' row to this inspection's SAbtLoole_ID.
                WrcDetail(SAbtLoole_ID, RadGridView1.Rows(i).Cells(11).Value)

                Dim conF1 As OleDbConnection = New OleDbConnection()
                Dim cmdF1 As OleDbCommand = New OleDbCommand()
                Dim daF1 As OleDbDataAdapter = New OleDbDataAdapter()
                Dim dtF1 As DataTable = New DataTable()

                Dim conF2 As OleDbConnection = New OleDbConnection()
                Dim cmdF2 As OleDbCommand = New OleDbCommand()
                Dim daF2 As OleDbDataAdapter = New OleDbDataAdapter()
                Dim dtF2 As DataTable = New DataTable()

                Dim Dt1 As New DataTable
                ' The grade is written into two copies of VideoMetri.mdb, one under the PathMap
                ' setting and one under PathFile, each in the same relative folder.
                Dim PathM As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
                conF1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathM & "\Man1GIS-ok - videometri\VideoMetri.mdb"
                conF2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & "\Man1GIS-ok - videometri\VideoMetri.mdb"

                Dim L_ID As String = Dt_Loole.Rows(0)("L_ID").ToString

                cmdF1.Connection = conF1
                cmdF2.Connection = conF2
                ' OLE DB binds ? markers by position and ignores parameter names, so the order of
                ' the Add calls must match the order of the markers.
                cmdF1.CommandText = "SELECT * FROM VideoMetri where L_ID_Video = ?"
                cmdF1.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                cmdF2.CommandText = "SELECT * FROM VideoMetri where L_ID_Video = ?"
                cmdF2.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                daF1.SelectCommand = cmdF1
                daF2.SelectCommand = cmdF2
                daF1.Fill(dtF1)
                daF2.Fill(dtF2)
                ' Upsert keyed by L_ID_Video. An existing row gets only its grade updated from
                ' column 4; otherwise a new row is inserted with an empty NameFile.
                If dtF1.Rows.Count > 0 Then
                    cmdF1.CommandText = "UPDATE VideoMetri SET grade=? WHERE L_ID_Video=?"
                    ' Clear removes the select's parameter, so the reused command does not carry
                    ' an extra value ahead of the new ones.
                    cmdF1.Parameters.Clear()
                    cmdF1.Parameters.AddWithValue("@grade", RadGridView1.Rows(i).Cells(4).Value)
                    cmdF1.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                Else
                    cmdF1.CommandText = "INSERT INTO VideoMetri (tarikh,FID,Manhool1,Manhool2,NameFile,grade,L_ID_Video)VALUES(?,?,?,?,'',?,?)"
                    cmdF1.Parameters.Clear()
                    cmdF1.Parameters.AddWithValue("@tarikh", PMfile)
                    cmdF1.Parameters.AddWithValue("@FID", Dt_Loole.Rows(0)("OBJECTID"))
                    cmdF1.Parameters.AddWithValue("@Manhool1", PMCode_Ebteda)
                    cmdF1.Parameters.AddWithValue("@Manhool2", PMCode_Enteha)
                    cmdF1.Parameters.AddWithValue("@grade", RadGridView1.Rows(i).Cells(4).Value)
                    cmdF1.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                End If

                ' The second database is decided on its own lookup, so one copy may get an update
                ' while the other gets an insert.
                If dtF2.Rows.Count > 0 Then
                    cmdF2.CommandText = "UPDATE VideoMetri SET grade=? WHERE L_ID_Video=?"
                    cmdF2.Parameters.Clear()
                    cmdF2.Parameters.AddWithValue("@grade", RadGridView1.Rows(i).Cells(4).Value)
                    cmdF2.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                Else
                    cmdF2.CommandText = "INSERT INTO VideoMetri (tarikh,FID,Manhool1,Manhool2,NameFile,grade,L_ID_Video)VALUES(?,?,?,?,'',?,?)"
                    cmdF2.Parameters.Clear()
                    cmdF2.Parameters.AddWithValue("@tarikh", PMfile)
                    cmdF2.Parameters.AddWithValue("@FID", Dt_Loole.Rows(0)("OBJECTID"))
                    cmdF2.Parameters.AddWithValue("@Manhool1", PMCode_Ebteda)
                    cmdF2.Parameters.AddWithValue("@Manhool2", PMCode_Enteha)
                    cmdF2.Parameters.AddWithValue("@grade", RadGridView1.Rows(i).Cells(4).Value)
                    cmdF2.Parameters.AddWithValue("@L_ID_Video", L_ID.ToString)
                End If



                ' The adapters opened and closed these connections during Fill; they are opened
                ' here only for the two writes. No Try surrounds these steps, so an error leaves
                ' the handler, and the SQL records already written for this row stay.
                conF1.Open()
                conF2.Open()
                cmdF1.ExecuteNonQuery()
                cmdF2.ExecuteNonQuery()
                conF1.Close()
                conF2.Close()

                dtF1.Dispose()
                dtF2.Dispose()
                daF1.Dispose()
                daF2.Dispose()

                cmdF1.Dispose()
                cmdF2.Dispose()
                conF1.Dispose()
                conF2.Dispose()

            Else
                ' Shown once for each row whose manhole pair matches no pipe; the loop then
                ' continues.
                MsgBox("لوله با کد های منهول معرفی شده یافت نشد", MsgBoxStyle.Critical, "یافت نشد")
            End If
        Next
        ProgressBar1.Visible = False
        ' The count is the number of grid rows, including any rows skipped above.
        MsgBox(" تعداد " + RadGridView1.Rows().Count.ToString() + " عملیات لوله با موفقیت ثبت شد ", MsgBoxStyle.Information, "ثبت عملیات لوله")

    End Sub


    ''' <summary>
    ''' This inserts one inspection record through a stored procedure. Errors are shown in a
    ''' message box, and SabtLoole_Failed stays True so the caller skips this row.
    ''' </summary>
    Public Sub insert_into_AmaliyatLooleSabt_Tbl(ByVal SAbtLoole_ID As Guid, ByVal Loole_ID As Double, ByVal PM_Ebteda As String, ByVal PM_Enteha As String, ByVal Tarikh As String, ByVal AmaliyatLoole_ID As Integer, ByVal Tozihat As String, ByVal Sader_Konande_Personal_ID As Integer, ByVal L_ID As String, ByVal Operating_Rate As Integer, ByVal Inventory_Rate As Integer, ByVal VideoMetry_Length As Double, ByVal Pipe_Diameter As Double, ByVal Pipe_Material As String)
        SabtLoole_Failed = True
        Dim conF As New Data.SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim commF As New SqlClient.SqlCommand
        Dim daF As New Data.SqlClient.SqlDataAdapter()

        Try
            commF = New Data.SqlClient.SqlCommand()
            conF.Open()
            commF.CommandType = CommandType.StoredProcedure
            commF.Connection = conF
            commF.CommandText = "InsertAmaliyatLooleSabt_Tbl"

            ' Parameter names and SQL types follow the stored procedure's declaration. Double
            ' arguments go to float and Integer arguments to bigint or int.
            commF.Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            commF.Parameters.Add("@Loole_ID", SqlDbType.Float).Value = Loole_ID
            commF.Parameters.Add("@PM_Ebteda", SqlDbType.NVarChar, 50).Value = PM_Ebteda
            commF.Parameters.Add("@PM_Enteha", SqlDbType.NVarChar, 50).Value = PM_Enteha
            commF.Parameters.Add("@Tarikh", SqlDbType.NVarChar, 10).Value = Tarikh
            commF.Parameters.Add("@AmaliyatLoole_ID", SqlDbType.BigInt).Value = AmaliyatLoole_ID
            commF.Parameters.Add("@Tozihat", SqlDbType.NVarChar, 255).Value = Tozihat
            commF.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            commF.Parameters.Add("@L_ID", SqlDbType.NVarChar, 255).Value = L_ID
            commF.Parameters.Add("@InventoryRate", SqlDbType.Int).Value = Inventory_Rate
            commF.Parameters.Add("@OperatingRate", SqlDbType.Int).Value = Operating_Rate
            commF.Parameters.Add("@VideoMetryLength", SqlDbType.Float).Value = VideoMetry_Length
            commF.Parameters.Add("@PipeDiameter", SqlDbType.Float).Value = Pipe_Diameter
            commF.Parameters.Add("@PipeMaterial", SqlDbType.NVarChar, 50).Value = Pipe_Material
            commF.ExecuteNonQuery()
            SabtLoole_Failed = False


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing in Finally releases the connection on both success and failure. The flag has
            ' already recorded the outcome.
            If conF.State = ConnectionState.Open Then

                conF.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one document record that links a copied file, named by the Mostanadat GUID plus
    ''' Extention, to the inspection SAbtLoole_ID. Mostanad_Failed stays True unless the call
    ''' completes, and the caller then deletes that copied file.
    ''' </summary>
    Public Sub insert_into_AmaliyatLooleMostanad_Tbl(ByVal Mostanadat As Guid, ByVal SAbtLoole_ID As Guid, ByVal Namefile As String, ByVal Tarikh As String, ByVal Extention As String)
        Mostanad_Failed = True
        Dim conF As New Data.SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim commF As New SqlClient.SqlCommand
        Dim daF As New Data.SqlClient.SqlDataAdapter()

        Try
            commF = New Data.SqlClient.SqlCommand()
            conF.Open()
            commF.CommandType = CommandType.StoredProcedure
            commF.Connection = conF
            commF.CommandText = "InsertAmaliyatLooleMostanad_Tbl"

            commF.Parameters.Add("@Mostanadat", SqlDbType.UniqueIdentifier).Value = Mostanadat
            commF.Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            commF.Parameters.Add("@Namefile", SqlDbType.NVarChar, 255).Value = Namefile
            commF.Parameters.Add("@Tarikh", SqlDbType.NVarChar, 10).Value = Tarikh
            commF.Parameters.Add("@Extention", SqlDbType.NVarChar, 10).Value = Extention

            commF.ExecuteNonQuery()
            Mostanad_Failed = False


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If conF.State = ConnectionState.Open Then

                conF.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads sheet1 of the defect workbook at Namefile and writes one detail record per sheet row
    ''' under the given inspection. For each row it copies the image in column 3 into
    ''' MostanadatLoole under a new GUID and maps columns 0 to 18 to insert arguments, with blanks
    ''' replaced by empty text or zero. The copy is deleted if that row's insert fails.
    ''' </summary>
    Public Sub WrcDetail(ByVal SAbtLoole_ID As Guid, ByVal Namefile As String)

        Cursor = Cursors.WaitCursor
        Dim sqlquary As String
        Dim fileName As String = Namefile
        Dim i As Integer = 0
        Dim tmpStr As Char
        Dim WrcDetailCode As Guid = Nothing
        Dim VideoRef As Guid = Nothing


        Dim PMcode_Ebteda As String
        Dim PM_Enteha As String
        Dim ReportGDS As String
        Dim FunctionDefect As String
        Dim Details_FunctionDefect As String
        Dim UseType As String
        Dim Remark As String
        Dim Projection As Double
        Dim Dimension2 As String
        Dim Severitydefect As String
        Dim ClockFrom As String
        Dim ClockTo As String
        Dim Remarks As String

        Dim time_defect As String
        Dim day As String
        Dim Road As String
        Dim camber As String
        Dim direction As String


        Dim Provider As String

        Provider = "PROVIDER=MICROSOFT.JET.OLEDB.4.0; " & "EXTENDED PROPERTIES=EXCEL 8.0; " & "DATA SOURCE= "
        Provider += Namefile & ";"
        ' The sheet name is fixed here, unlike the main import where the user types it.
        sqlquary = "SELECT * FROM[" & "sheet1" & "$]"
        Dim Connection As New OleDbConnection(Provider)
        Dim myDataAdapter As New OleDbDataAdapter(sqlquary, Connection)

        Try
            ' Writes the shared myDT field, so after this call it holds the defect sheet rather
            ' than the imported one.
            myDT = New DataTable
            myDataAdapter.TableMappings.Add("Table", "DataTable")
            myDataAdapter.Fill(myDT)
            Connection.Dispose()

            Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            For i = 0 To myDT.Rows.Count - 1
                ' Per-row Try: a bad row shows a message, and the loop moves on to the next detail
                ' row.
                Try
                ' Two GUIDs per row. WrcDetailCode names the copied image and is passed as
                ' ImageURL, while VideoRef is passed as the record key WRCDetailsID.
                WrcDetailCode = Guid.NewGuid
                VideoRef = Guid.NewGuid
                ' Column 3 holds the image path. A path ending in img01.jpg gives .jpg.
                Dim Extention = Strings.Right(myDT.Rows(i).Item(3), 4)
                FileCopy(myDT.Rows(i).Item(3), Path & "\MostanadatLoole\" & WrcDetailCode.ToString & Extention)

                ' An empty Excel cell reads as DBNull. Each check replaces it with empty text, or
                ' 0 for numbers, so that the String and Double targets can be assigned.
                If Not IsDBNull(myDT.Rows(i).Item(0)) Then PMcode_Ebteda = myDT.Rows(i).Item(0) Else PMcode_Ebteda = ""
                If Not IsDBNull(myDT.Rows(i).Item(1)) Then PM_Enteha = myDT.Rows(i).Item(1) Else PM_Enteha = ""
                If Not IsDBNull(myDT.Rows(i).Item(2)) Then ReportGDS = myDT.Rows(i).Item(2) Else ReportGDS = ""
                If Not IsDBNull(myDT.Rows(i).Item(4)) Then Projection = myDT.Rows(i).Item(4) Else Projection = 0
                If Not IsDBNull(myDT.Rows(i).Item(5)) Then time_defect = myDT.Rows(i).Item(5) Else time_defect = ""
                If Not IsDBNull(myDT.Rows(i).Item(6)) Then day = myDT.Rows(i).Item(6) Else day = ""
                If Not IsDBNull(myDT.Rows(i).Item(7)) Then Road = myDT.Rows(i).Item(7) Else Road = ""
                ' The default is the string "0" so that the Double parameter it feeds can be
                ' converted. Any non-numeric text throws, and the Catch below skips that detail
                ' row.
                If Not IsDBNull(myDT.Rows(i).Item(8)) Then camber = myDT.Rows(i).Item(8) Else camber = 0
                ' direction feeds EmtiyazSazeyi the same way camber feeds EmtiyazBahrebardari.
                If Not IsDBNull(myDT.Rows(i).Item(9)) Then direction = myDT.Rows(i).Item(9) Else direction = 0
                If Not IsDBNull(myDT.Rows(i).Item(10)) Then Details_FunctionDefect = myDT.Rows(i).Item(10) Else Details_FunctionDefect = ""
                If Not IsDBNull(myDT.Rows(i).Item(11)) Then FunctionDefect = myDT.Rows(i).Item(11) Else FunctionDefect = ""
                If Not IsDBNull(myDT.Rows(i).Item(12)) Then UseType = myDT.Rows(i).Item(12) Else UseType = ""
                If Not IsDBNull(myDT.Rows(i).Item(13)) Then Remark = myDT.Rows(i).Item(13) Else Remark = ""
                If Not IsDBNull(myDT.Rows(i).Item(14)) Then Dimension2 = myDT.Rows(i).Item(14) Else Dimension2 = ""
                If Not IsDBNull(myDT.Rows(i).Item(15)) Then Severitydefect = myDT.Rows(i).Item(15) Else Severitydefect = ""

                If Not IsDBNull(myDT.Rows(i).Item(16)) Then ClockFrom = myDT.Rows(i).Item(16) Else ClockFrom = ""
                If Not IsDBNull(myDT.Rows(i).Item(17)) Then ClockTo = myDT.Rows(i).Item(17) Else ClockTo = ""
                If Not IsDBNull(myDT.Rows(i).Item(18)) Then Remarks = myDT.Rows(i).Item(18) Else Remarks = ""


                ' Arguments go by position: ReportGDS fills VideoRef, Projection fills Distance,
                ' time_defect fills Contdefect, day fills Code, Road fills Code_Fa,
                ' Details_FunctionDefect fills Joint, FunctionDefect fills Material, UseType fills
                ' Band and Remark fills Dimension1.
                insertWrcDetail(VideoRef, SAbtLoole_ID, PMcode_Ebteda, PM_Enteha, ReportGDS, WrcDetailCode, Projection, time_defect, day, Road, camber, direction, Details_FunctionDefect, FunctionDefect, UseType, Remark, Dimension2, Severitydefect, ClockFrom, ClockTo, Remarks)
                ' Removing the image copy when the insert failed keeps it from sitting in the
                ' folder without a record.
                If WrcDetail_Failed Then File.Delete(Path & "\MostanadatLoole\" & WrcDetailCode.ToString & Extention)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "خواندن فایل اکسل")
                End Try
            Next

        Catch ex As Exception
            ' Reached when the workbook cannot be opened or read. No detail rows are written, and
            ' the inspection record already saved stays.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "خواندن فایل اکسل")
            Connection.Close()
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Inserts one defect row through InsertWRCDetails_Tbl. WrcDetail_Failed stays True unless the
    ''' call completes, and WrcDetail reads it to delete the copied image.
    ''' </summary>
    Public Sub insertWrcDetail(ByVal WrcDetailCode As Guid, ByVal SAbtLoole_ID As Guid, ByVal PM_Ebteda As String, ByVal PM_Enteha As String, ByVal VideoRef As String, ByVal ImageURL As Guid, ByVal Distance As Double, ByVal Contdefect As String, ByVal Code As String, ByVal Code_Fa As String, ByVal EmtiyazBahrebardari As Double, ByVal EmtiyazSazeyi As Double, ByVal Joint As String, ByVal Material As String, ByVal Band As String, ByVal Dimension1 As String, ByVal Dimension2 As String, ByVal Severitydefect As String, ByVal ClockFrom As String, ByVal ClockTo As String, ByVal Remarks As String)
        WrcDetail_Failed = True
        Dim conF As New Data.SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim commF As New SqlClient.SqlCommand
        Dim daF As New Data.SqlClient.SqlDataAdapter()

        Try
            commF = New Data.SqlClient.SqlCommand()
            conF.Open()
            commF.CommandType = CommandType.StoredProcedure
            commF.Connection = conF
            commF.CommandText = "InsertWRCDetails_Tbl"

            commF.Parameters.Add("@WRCDetailsID", SqlDbType.UniqueIdentifier).Value = WrcDetailCode
            commF.Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            commF.Parameters.Add("@PM_Ebteda", SqlDbType.NVarChar, 50).Value = PM_Ebteda
            commF.Parameters.Add("@PM_Enteha", SqlDbType.NVarChar, 50).Value = PM_Enteha
            ' Bound as NVarChar(10), it receives the report text from column 2 of the defect
            ' sheet.
            commF.Parameters.Add("@VideoRef", SqlDbType.NVarChar, 10).Value = VideoRef
            commF.Parameters.Add("@ImageURL", SqlDbType.UniqueIdentifier).Value = ImageURL
            commF.Parameters.Add("@Distance", SqlDbType.Float).Value = Distance
            commF.Parameters.Add("@Contdefect", SqlDbType.NVarChar, 50).Value = Contdefect
            commF.Parameters.Add("@Code", SqlDbType.NVarChar, 50).Value = Code
            commF.Parameters.Add("@Code_Fa", SqlDbType.NVarChar, 255).Value = Code_Fa


            commF.Parameters.Add("@EmtiyazBahrebardari", SqlDbType.Float).Value = EmtiyazBahrebardari
            commF.Parameters.Add("@EmtiyazSazeyi", SqlDbType.Float).Value = EmtiyazSazeyi

            commF.Parameters.Add("@Joint", SqlDbType.NVarChar, 50).Value = Joint
            commF.Parameters.Add("@Material", SqlDbType.NVarChar, 50).Value = Material
            commF.Parameters.Add("@Band", SqlDbType.NVarChar, 50).Value = Band
            commF.Parameters.Add("@Dimension1", SqlDbType.NVarChar, 50).Value = Dimension1
            commF.Parameters.Add("@Dimension2", SqlDbType.NVarChar, 50).Value = Dimension2
            commF.Parameters.Add("@Severitydefect", SqlDbType.NVarChar, 50).Value = Severitydefect
            commF.Parameters.Add("@ClockFrom", SqlDbType.NVarChar, 50).Value = ClockFrom
            commF.Parameters.Add("@ClockTo", SqlDbType.NVarChar, 50).Value = ClockTo
            commF.Parameters.Add("@Remarks", SqlDbType.NVarChar, 50).Value = Remarks


            commF.ExecuteNonQuery()
            WrcDetail_Failed = False


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If conF.State = ConnectionState.Open Then

                conF.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Checks every grid row without writing anything. A manhole pair with no pipe turns cells 0
    ''' and 1 red, a missing video (5) or defect workbook (11) turns that cell magenta, and a
    ''' missing report (6) turns it orange. This handler only sets colours and never clears them.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        ProgressBar1.Visible = True
        If DrpAmaliyateLoole.Text = "" Then
            MsgBox("نوع عملیات انتخاب نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        Dim AmaliyatLoole_ID As Integer = DrpAmaliyateLoole.SelectedValue


        Dim Dt_Loole As New DataTable
        ProgressBar1.Maximum = RadGridView1.Rows.Count
        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            ProgressBar1.Value = i
            Dim PMCode_Ebteda As String = RadGridView1.Rows(i).Cells(0).Value
            Dim PMCode_Enteha As String = RadGridView1.Rows(i).Cells(1).Value

            ObjSelectJoinPipe_Manhool.PMcode_Ebteda = PMCode_Ebteda
            ObjSelectJoinPipe_Manhool.PMCode_Enteha = PMCode_Enteha
            Dt_Loole = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_CodePM
            ' Uses the same lookup as the save handler, so red rows are the ones the save would
            ' skip with the pipe-not-found message.
            If Dt_Loole.Rows.Count = 0 Then
                RadGridView1.Rows(i).Cells(0).Style.CustomizeFill = True
                RadGridView1.Rows(i).Cells(0).Style.GradientStyle = Telerik.WinControls.GradientStyles.Solid
                RadGridView1.Rows(i).Cells(0).Style.BackColor = Color.Red

                RadGridView1.Rows(i).Cells(1).Style.CustomizeFill = True
                RadGridView1.Rows(i).Cells(1).Style.GradientStyle = Telerik.WinControls.GradientStyles.Solid
                RadGridView1.Rows(i).Cells(1).Style.BackColor = Color.Red
            End If


            If System.IO.File.Exists(Convert.ToString(RadGridView1.Rows(i).Cells(5).Value)) = True Then
            Else
                RadGridView1.Rows(i).Cells(5).Style.CustomizeFill = True
                RadGridView1.Rows(i).Cells(5).Style.GradientStyle = Telerik.WinControls.GradientStyles.Solid
                RadGridView1.Rows(i).Cells(5).Style.BackColor = Color.Magenta
            End If

            ' Column 11 is checked here, while the save handler requires only columns 5 and 6
            ' before writing.
            If System.IO.File.Exists(Convert.ToString(RadGridView1.Rows(i).Cells(11).Value)) = True Then
            Else
                RadGridView1.Rows(i).Cells(11).Style.CustomizeFill = True
                RadGridView1.Rows(i).Cells(11).Style.GradientStyle = Telerik.WinControls.GradientStyles.Solid
                RadGridView1.Rows(i).Cells(11).Style.BackColor = Color.Magenta
            End If
            If System.IO.File.Exists(Convert.ToString(RadGridView1.Rows(i).Cells(6).Value)) = True Then
            Else
                RadGridView1.Rows(i).Cells(6).Style.CustomizeFill = True
                RadGridView1.Rows(i).Cells(6).Style.GradientStyle = Telerik.WinControls.GradientStyles.Solid
                RadGridView1.Rows(i).Cells(6).Style.BackColor = Color.Orange
            End If


        Next
        ProgressBar1.Visible = False
        MsgBox(" تعداد " + RadGridView1.Rows().Count.ToString() + " کنترل عملیات لوله با موفقیت انجام شد ", MsgBoxStyle.Information, "کنترل عملیات لوله")
    End Sub


    Private Sub RadGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadGridView1.MouseUp
        ' The menu opens only on a right mouse-up after a CellClick on a data cell. Any other
        ' button, or a click outside the data cells, hides it.
        If click_check = True Then
            If e.Button = MouseButtons.Right Then
                ContextMenuStrip1.Show(Cursor.Position)
                ContextMenuStrip1.Visible = True

            Else
                ContextMenuStrip1.Hide()
                ContextMenuStrip1.Visible = False
            End If

        Else
            ContextMenuStrip1.Hide()
            ContextMenuStrip1.Visible = False
        End If

    End Sub
    Private Sub ToolStripMenuItemExcelExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim DialogSave As New SaveFileDialog

        DialogSave.Filter = "Excel (*.xls)|*.xls"
        If DialogSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' ExportVisualSettings carries the cell colours set by the check pass into the
            ' exported sheet.
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(RadGridView1)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(DialogSave.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            ' Process.Start opens the saved file with whatever program the shell associates with
            ' its extension.
            Process.Start(DialogSave.FileName)
        End If
    End Sub
    Private Sub ToolStripMenuItemPdfExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim DialogSave As New SaveFileDialog

        DialogSave.Filter = "PDF (*.pdf)|*.pdf"

        If DialogSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToPDF(RadGridView1)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll

            exporter.ExportVisualSettings = True
            exporter.RunExport(DialogSave.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(DialogSave.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemCSVExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim DialogSave As New SaveFileDialog

        DialogSave.Filter = "CSV (*.csv)|*.csv"
        If DialogSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' CSV is plain text, so no visual settings are set, and the check colours are not
            ' carried over.
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToCSV(RadGridView1)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(DialogSave.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(DialogSave.FileName)
        End If
    End Sub

    Private Sub RadGridView1_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellClick
        click_check = False
        ' A negative index means a header or other non-data cell. That leaves the flag False and
        ' keeps the context menu hidden on the next mouse-up.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
        Else
            click_check = False
        End If
    End Sub

#End Region
End Class
