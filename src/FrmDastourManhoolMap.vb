' Issues work orders for manholes listed in a grid. On load, the form fills an activity dropdown
' and puts today's Persian-calendar date into the date box. The register button then writes one
' Dastour_Tbl record per grid row through a stored procedure, optionally links it to an earlier
' order, and finally adds one Molahezat_Tbl row. Each database helper opens its own connection and
' closes it in Finally. insert_into_Dastour_Tbl reports failure only through the shared
' Insert_Dastour_Failed flag, which the loop reads right after each call.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

Public Class FrmDastourManhoolMap
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Shown in RadTextBox1 once the executor dialog returns OK.
    ''' </summary>
    Public MojriManhool_Name As String = ""
    ''' <summary>
    ''' -1 means no profile has been chosen, and the register click refuses to run while it holds
    ''' that value. It is also sent as Profile_ID for every order and note, and it is handed to the
    ''' orders viewer.
    ''' </summary>
    Public ProfileManhool_ID As Integer = -1
    ''' <summary>
    ''' Passed unchanged as Gajet_ID to the order insert and to the note insert; unlike the profile,
    ''' -1 is not rejected here.
    ''' </summary>
    Public GajetManhool_ID As Integer = -1
    ''' <summary>
    ''' Picks how a grid row carrying an earlier order ID is linked. 0 inserts a join row, 1 sets
    ''' the earlier order's Vaziyat to 3 and updates the join row, and any other value skips
    ''' linking. It starts at 0.
    ''' </summary>
    Public Dastour_Dobare As Integer

    ''' <summary>
    ''' Used only by Create_Date to turn the system clock into Persian year, month and day.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar()
    ''' <summary>
    ''' Captured once at load. The past-date check and the viewer button compare against this
    ''' snapshot, not the live clock, so a form left open past midnight still uses the load day.
    ''' </summary>
    Private Today_Date As String
    ''' <summary>
    ''' Cleared at the start of each insert_into_Dastour_Tbl call and set when that call throws, so
    ''' it always describes the most recent insert only.
    ''' </summary>
    Private Insert_Dastour_Failed As Boolean

    ''' <summary>
    ''' Today_Date must be set here before any click handler compares against it or passes it on.
    ''' </summary>
    Private Sub FrmDastourManhoolMap_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        Show_Faaliyat_List()
    End Sub

    ''' <summary>
    ''' The dropdown's ValueMember is what the register loop later reads through SelectedValue and
    ''' casts to Integer. If loading fails, only a message is shown and the dropdown stays unbound.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim Faaliyat_Tbl_obj As New ClsFaaliyat_Tbl
        Dim dt_faaliyat As New DataTable
        Try
            DrpFaaliyat.DataSource = Faaliyat_Tbl_obj.Fun_Faaliyat_Tbl_Select_ALL()
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub

    ''' <summary>
    ''' Dastor_type is set before the dialog opens. Only an OK result enables the register and
    ''' viewer buttons, so both stay disabled until an executor has been picked.
    ''' </summary>
    Private Sub BtnEntekhabeKarmand_Click(sender As System.Object, e As System.EventArgs) Handles BtnEntekhabeKarmand.Click
        FrmEntekhabMojriManhool.Dastor_type = FrmEntekhabMojriManhool.Enum_dastor_type.روزانه
        If FrmEntekhabMojriManhool.ShowDialog() = DialogResult.OK Then
            RadTextBox1.Text = MojriManhool_Name
            BtnAmaliyateLooleSabt.Enabled = True
            RadButton1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a yyyy/MM/dd string by zero-padding month and day. For example, year 1403, month 5,
    ''' day 9 gives "1403/05/09", which has the ten characters the register check demands. The
    ''' Integer results become Strings through implicit conversion. If anything throws, a message is
    ''' shown and the function returns Nothing.
    ''' </summary>
    Function Create_Date() As String
        Try
            Dim tmpYear As String
            Dim tmpMonth As String
            Dim tmpDay As String
            tmpYear = objPersian.GetYear(Now.Date)
            tmpMonth = objPersian.GetMonth(Now.Date)
            If tmpMonth.ToString.Length < 2 Then
                tmpMonth = "0" + tmpMonth
            Else
                tmpMonth = tmpMonth

            End If

            tmpDay = objPersian.GetDayOfMonth(Now.Date)
            If tmpDay.ToString.Length < 2 Then
                tmpDay = "0" + tmpDay
            Else
                tmpDay = tmpDay
            End If

            Return tmpYear & "/" & tmpMonth & "/" & tmpDay

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Opens the manhole picker modally, then disposes the default instance so the next click
    ''' builds a fresh form.
    ''' </summary>
    Private Sub BtnAmaliyateManhool_TblInsert_Click(sender As System.Object, e As System.EventArgs) Handles BtnAmaliyateManhool_TblInsert.Click
        FrmEntekhabManhoolAsMap.ShowDialog()
        FrmEntekhabManhoolAsMap.Dispose()

    End Sub

    ''' <summary>
    ''' Removes the selected row from the grid only; nothing is written to the database.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        If Me.GridViewAmaliyateManhool_Tbl.CurrentRow IsNot Nothing Then
            Me.GridViewAmaliyateManhool_Tbl.CurrentRow.Delete()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any Dastour_Tbl row matches the activity, PM code and date together. It
    ''' also returns True after showing the message on any error, so the caller asks for
    ''' confirmation instead of inserting silently.
    ''' </summary>
    Private Function is_Duplicate_task(ByVal Faaliyat_id As Integer, ByVal PM_CODE As String, ByVal task_date As String) As Boolean

        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter
        Dim dt_is_Profile_ID_Bloked_Or_Not As New DataTable

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.Text
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "select * from " &
                                                    "Dastour_Tbl where Faaliyat_id=@Faaliyat_id and PM_CODE=@PM_CODE and Tarikhe_Sodour=@Tarikhe_Sodour"
            ' For Where Statement
            CommandObj.Parameters.Add("@Faaliyat_id", SqlDbType.BigInt).Value = Faaliyat_id
            CommandObj.Parameters.Add("@PM_CODE", SqlDbType.NVarChar).Value = PM_CODE
            CommandObj.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = task_date

            SqlDataAdapterObj.SelectCommand = CommandObj
            SqlDataAdapterObj.SelectCommand.ExecuteNonQuery()

            SqlDataAdapterObj.Fill(dt_is_Profile_ID_Bloked_Or_Not)

            If dt_is_Profile_ID_Bloked_Or_Not.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        Finally
            ' The connection may still be closed if Open itself threw, hence the state check
            ' before closing.
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Registers one order per grid row. The date must be exactly ten characters and
    ''' ProfileManhool_ID must not be -1, otherwise an input-error message is shown and nothing is
    ''' written.
    ''' </summary>
    Private Sub BtnAmaliyateLooleSabt_Click(sender As System.Object, e As System.EventArgs) Handles BtnAmaliyateLooleSabt.Click

        Dim Count_Dastour As Integer = 0
        Dim Code_PM As String = ""
        Dim Vista_Tag As String = ""
        Dim Archive_ID As System.Guid
        Dim Dastour_ID As System.Guid

        Dim Task_Date As String = ""
        Dim Faaliyat_ID As Integer = 0


        Try
            If MaskedTextBox1.Text.Length = 10 And ProfileManhool_ID <> -1 Then
                ' Strips the slashes into a number so dates compare in order. For example,
                ' "1403/05/09" becomes 1403 & 05 & 09 = 14030509, which is compared with today's
                ' value built the same way. Because the test is >=, today's date itself is
                ' accepted.
                If (Val(Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)) >= Val(Strings.Left(Today_Date, 4) & Strings.Right(Strings.Left(Today_Date, 7), 2) & Strings.Right(Today_Date, 2))) Then

                    ' Hour and minute are not padded, so 9:05 becomes "9:5". Even "23:59" still
                    ' fits the five-character Saate_Sodour parameter.
                    Dim str_time As String = Now().Hour & ":" & Now().Minute
                    ' Cell 1 holds the PM code, cell 0 the Vista tag, and cell 2 an optional
                    ' earlier order ID as GUID text. A new Archive_ID is generated per row and
                    ' becomes the new order's Dastour_ID.
                    For i As Integer = 0 To GridViewAmaliyateManhool_Tbl.Rows.Count - 1
                        Archive_ID = System.Guid.NewGuid
                        ' For Dastour_Tbl Table
                        Code_PM = GridViewAmaliyateManhool_Tbl.Rows(i).Cells(1).Value.ToString
                        Vista_Tag = GridViewAmaliyateManhool_Tbl.Rows(i).Cells(0).Value.ToString
                        Faaliyat_ID = CType(DrpFaaliyat.SelectedValue, Integer)
                        Task_Date = Me.MaskedTextBox1.Text
                        ' If the user answers No, the row is skipped without being counted; Yes
                        ' inserts it again.
                        If is_Duplicate_task(CType(DrpFaaliyat.SelectedValue, Integer), Code_PM, Task_Date) Then
                            If MsgBox("امروز برای منهول " & CType(Code_PM, String) & " چنین دستوری صادر شده است، آیا دوباره این دستور را صادر می نمایید؟", MsgBoxStyle.YesNo, "دستور کار") = MsgBoxResult.No Then
                                GoTo ShowNext
                            End If
                        End If

                        ' The profile and gajet IDs and the issuing time are the same for every
                        ' row written by one click.
                        insert_into_Dastour_Tbl(Archive_ID, Faaliyat_ID, FrmBazres.Current_Profile_ID, Me.ProfileManhool_ID, str_time, Me.GajetManhool_ID, 1, Code_PM, Vista_Tag,
                                                                                         True, 0, 1, False, 0, False, Task_Date)
                        ' A failed insert skips the linking step and the count for that row, and
                        ' the loop moves on.
                        If Insert_Dastour_Failed Then
                            GoTo ShowNext
                        End If
                        ' For Join_Dastour_Tbl Table
                        If GridViewAmaliyateManhool_Tbl.Rows(i).Cells(2).Value.ToString <> "" Then
                            If Dastour_Dobare = 0 Then   'تکراری نباشد
                                Dastour_ID = New Guid(GridViewAmaliyateManhool_Tbl.Rows(i).Cells(2).Value.ToString)
                                insert_into_Join_Dastour_Tbl(Dastour_ID, Archive_ID)

                            ElseIf Dastour_Dobare = 1 Then ' تکراری می باشد
                                Dastour_ID = New Guid(GridViewAmaliyateManhool_Tbl.Rows(i).Cells(2).Value.ToString)
                                Update_Dastour_Tbl(Dastour_ID)
                                Update_Join_Dastour_Tbl(Dastour_ID, Archive_ID)
                            End If

                        End If
                        ' Only rows that reach this point are counted; skipped duplicates and
                        ' failed inserts jump past it.
                        Count_Dastour = Count_Dastour + 1
ShowNext:
10:
                    Next

                    ' The note row is written once per click, and only when at least one order was
                    ' counted.
                    If Count_Dastour >= 1 Then
                        Insert_Molahezat()
                    End If
                    ' The count includes rows whose link step raised an error, because the link
                    ' helpers only show a message and do not tell the loop.
                    MsgBox(CType(Count_Dastour, String) & " تعداد دستورکار به ثبت رسیده :  ", MsgBoxStyle.Information, "دستور کار")
                Else
                    MsgBox("دستور کار به تاریخ قبل از امروز نمی توان صادر کرد", MsgBoxStyle.Critical, "دستورکار")
                End If
            Else
                MsgBox("اشتباه در ورود اطلاعات اولیه", MsgBoxStyle.Critical, "دستورکار")
            End If
            Exit Sub

        Catch ex As Exception
            ' Each helper runs without a shared transaction, so an exception here leaves earlier
            ' rows of this click in place.
            MsgBox("بروز مشکل هنگام ثبت اطلاعات، ممکن است عنوان فیلدهای مربوطه را درست وارد نکرده باشید، لطفا بررسی نمایید و دوباره انجام دهید", MsgBoxStyle.Exclamation, "دستور کار")

        End Try
    End Sub

    ''' <summary>
    ''' Adds one note keyed on the entered date, gajet and profile; the two flag columns are fixed
    ''' to 0 in the SQL text. Errors are only shown as a message.
    ''' </summary>
    Sub Insert_Molahezat()
        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.Text
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "Insert into Molahezat_Tbl (Tarikhe_Sodour,Gajet_ID,Profile_ID,Bayad_Poshte_Sareham_Ejrashavad,Ejaze_Ejafekardan_darad) VALUES (@Tarikhe_Sodour,@Gajet_ID,@Profile_ID,0,0)"
            CommandObj.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Me.ProfileManhool_ID
            CommandObj.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Me.MaskedTextBox1.Text
            CommandObj.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Me.GajetManhool_ID
            CommandObj.ExecuteNonQuery()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets Vaziyat to 3 on the given order; it is called only when Dastour_Dobare is 1.
    ''' </summary>
    Public Sub Update_Dastour_Tbl(ByVal Dastour_ID As System.Guid)
        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.Text
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "UPDATE Dastour_Tbl SET Vaziyat = 3 where Dastour_ID = @Dastour_ID"
            CommandObj.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            CommandObj.ExecuteNonQuery()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs the InsertJoinDastour_Tbl procedure with the two GUIDs. Errors are shown but not
    ''' returned, so the caller cannot tell whether it worked.
    ''' </summary>
    Public Sub insert_into_Join_Dastour_Tbl(ByVal Archive_ID As System.Guid, ByVal Dastour_ID As System.Guid)
        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.StoredProcedure
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "InsertJoinDastour_Tbl"
            CommandObj.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            CommandObj.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            CommandObj.ExecuteNonQuery()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites Dastour_ID from the first argument's value to the second's in every matching
    ''' Tbl_Join_Dastour row. If no row matches, nothing changes and no error is raised.
    ''' </summary>
    Public Sub Update_Join_Dastour_Tbl(ByVal Archive_ID As System.Guid, ByVal Dastour_ID As System.Guid)
        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.Text
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "UPDATE Tbl_Join_Dastour SET Dastour_ID=@Dastour_ID WHERE Dastour_ID=@Archive_ID"
            CommandObj.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            CommandObj.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            CommandObj.ExecuteNonQuery()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one order through StoredProcedure2. The failure flag is cleared first so an earlier
    ''' row's failure cannot make this row look failed.
    ''' </summary>
    Public Sub insert_into_Dastour_Tbl(ByVal Dastour_ID As System.Guid, ByVal Faaliyat_ID As Integer,
                        ByVal Sader_Konande_Personal_ID As Integer, ByVal Profile_ID As Integer, ByVal Saate_Sodour As String,
                         ByVal Gajet_ID As Integer, ByVal Noe_Dastour As Integer, ByVal PM_Code As String, ByVal Vista_Tag As String,
                          ByVal Code_PM_SaderShode_Estandard_Mibashad As Boolean, ByVal Shomare_Record_File_Excel As Integer,
                          ByVal Vaziyat As Integer, ByVal Mane_Darad As Boolean, ByVal Code_Mane_ID As Integer, ByVal Tavasote_mojriha_bargiri_shod As Boolean,
                        ByVal Task_Date As String)

        Insert_Dastour_Failed = False

        Dim ConObj As New SqlConnection(ClsConnectionString.MyConnection)
        Dim CommandObj As New SqlCommand
        Dim SqlDataAdapterObj As New SqlDataAdapter

        Try
            CommandObj = New SqlCommand
            ConObj.Open()
            CommandObj.CommandType = CommandType.StoredProcedure
            CommandObj.Connection = ConObj
            CommandObj.CommandText = "StoredProcedure2"
            CommandObj.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            CommandObj.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            CommandObj.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            CommandObj.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            ' A length of 10 matches the yyyy/MM/dd text that the register check enforces.
            CommandObj.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Task_Date
            CommandObj.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar, 5).Value = Saate_Sodour
            CommandObj.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            CommandObj.Parameters.Add("@Noe_Dastour", SqlDbType.Int).Value = Noe_Dastour
            CommandObj.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            CommandObj.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            CommandObj.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit).Value = True

            CommandObj.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt).Value = Shomare_Record_File_Excel
            CommandObj.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = Vaziyat

            CommandObj.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = Code_Mane_ID
            CommandObj.Parameters.Add("@Code_Mane_ID", SqlDbType.Int).Value = Code_Mane_ID
            CommandObj.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit).Value = False

            CommandObj.ExecuteNonQuery()
            Return

        Catch ex As Exception
            Insert_Dastour_Failed = True
            MsgBox(ex.Message)

        Finally
            If ConObj.State = ConnectionState.Open Then
                ConObj.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens the orders viewer for the chosen profile using the load-day date, not the date typed
    ''' into the box, then disposes it.
    ''' </summary>
    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        FrmNamayeshDastouratPersonel.taskdate = Today_Date
        FrmNamayeshDastouratPersonel.profile_ID_Select = ProfileManhool_ID
        FrmNamayeshDastouratPersonel.ShowDialog()
        FrmNamayeshDastouratPersonel.Dispose()

    End Sub
End Class
