''' <summary>
''' Lists and adds work orders for one profile and issue date, and edits that day's two flags for
''' them. Profile_ID, Gajet_ID, TarikhDastour and Mojri_Name are public fields that key or fill this
''' form's queries, and nothing in this class assigns them, so they must be set before the selection
''' dialog returns OK. Load prepares the controls and the activity list. A successful selection
''' calls Select_My_Work, which fills the grid from Dastour_Tbl and then Select_Tozihat, which loads
''' the Molahezat_Tbl flags. Adding a task checks for duplicates, looks up the Vista tag, creates
''' the flags row when the grid is empty, inserts through a stored procedure and reloads the grid.
''' </summary>
Public Class FrmDastourKarModatdar

    ''' <summary>
    ''' Copied into RadTextBox1 after the selection dialog returns OK, and that text box must be
    ''' non-empty before a task can be added.
    ''' </summary>
    Public Mojri_Name As String = ""
    ''' <summary>
    ''' Keeps -1 until set from outside, and keys the Dastour_Tbl select and every Molahezat_Tbl
    ''' query.
    ''' </summary>
    Public Profile_ID As Integer = -1
    Public Gajet_ID As Integer = -1
    Public TarikhDastour As String = ""
    ''' <summary>
    ''' Read from DrpFaaliyat.SelectedValue just before each insert.
    ''' </summary>
    Dim Faaliyat_id As Integer = -1
    Dim Nase_personal_id As Integer = 5
    ''' <summary>
    ''' Today's Persian date in "yyyy/MM/dd" form, built once in Load by Create_Date.
    ''' </summary>
    Dim Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar()
    Dim Bayad_Poshte_Sareham_Ejrashavad As Boolean = False
    Dim Ejaze_Ejafekardan_darad As Boolean = False
    ''' <summary>
    ''' Written by Get_Vista_Tag and passed as the Vista_Tag argument of insert_into_Dastour_Tbl.
    ''' </summary>
    Dim Vista_Tag_id As String = ""
    ''' <summary>
    ''' Reset to False before each insert and set to True once the stored procedure runs without
    ''' error; the add handler reads it afterwards.
    ''' </summary>
    Dim Dastour_Sabt_Shod As Boolean = False
#Region "Load"
    Private Sub FrmDastourKarModatdar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CurrentProvider is a static setting, so every RadGridView created afterwards in the
        ' process uses PersianRGLP as well.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        ' The add button, PM code box and activity list stay disabled until a selection returns
        ' OK; Select_My_Work enables the update button only when tasks exist.
        BtnAdd_DastureAmal.Enabled = False
        BtnUpdateMolahezat.Enabled = False
        TxtPMcode.Enabled = False
        DrpFaaliyat.Enabled = False
        DrpFaaliyat.SelectedIndex = 0

        ' Computed once, so a form left open past midnight keeps the date it was loaded with.
        Today_Date = Create_Date()
        Show_Faaliyat_List()
    End Sub
    ''' <summary>
    ''' Binds DrpFaaliyat to all activity rows, with Faaliyat_ID as the value that the duplicate
    ''' check and the insert later read from SelectedValue; if loading fails, a message appears and
    ''' the list stays unbound.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim ClsTbl As New ClsFaaliyat_Tbl()
        Dim dt As New DataTable
        Try
            DrpFaaliyat.DataSource = ClsTbl.Fun_Faaliyat_Tbl_Select_ALL()
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
#End Region
#Region "Buttons"
    Private Sub BtnEntekhabeKarmand_Click(sender As Object, e As EventArgs) Handles BtnEntekhabeKarmand.Click
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تاریخچه_منهول, ACL.Enum_Command.اضافه) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' Configures the shared default instance of FrmEntekhabeMojri before showing it as a modal
        ' dialog.
        FrmEntekhabeMojri.Dastor_type = FrmEntekhabeMojri.Enum_dastor_type.کلی
        FrmEntekhabeMojri.MaskedTextBox1.Text = Today_Date
        ' Turns "yyyy/MM/dd" into a yyyyMMdd number: Left 4 gives the year, Left 7 then Right 2
        ' gives the month, Right 2 gives the day, and Val parses the eight joined digits.
        FrmEntekhabeMojri.Tarikh_Dastoor_Mojri = Val(Microsoft.VisualBasic.Left(Today_Date, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(Today_Date, 7), 2) & Microsoft.VisualBasic.Right(Today_Date, 2))
        FrmEntekhabeMojri.MaskedTextBox1.Enabled = True
        ' Any result other than OK leaves the form as it was.
        If FrmEntekhabeMojri.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RadTextBox1.Text = Mojri_Name
            BtnAdd_DastureAmal.Enabled = True
            TxtPMcode.Enabled = True
            DrpFaaliyat.Enabled = True
            Select_My_Work()
        End If
    End Sub
    ''' <summary>
    ''' Loads the profile's tasks for TarikhDastour, adds an image column for status display, binds
    ''' the grid, and switches the flag controls to match whether any task exists. Callers ignore
    ''' its return value.
    ''' </summary>
    Public Function Select_My_Work() As DataTable
        Dim dt As New DataTable
        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cn.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = cn
            cmd.CommandText = "Dastour_Tbl_Select_all_filterby_Profile_ID_and_Tarikhe_Sodour"
            cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = TarikhDastour
            adptr.SelectCommand = cmd
            adptr.SelectCommand.ExecuteNonQuery()
            adptr.Fill(dt)
            If cn.State = ConnectionState.Open Then cn.Close()

            ' Added after Fill, so the column exists only in the client table and holds encoded
            ' image bytes for the grid to draw.
            Dim col = New DataColumn("Img_Vaziyat", GetType(Byte()))
            col.AllowDBNull = True ' this column allows null values
            dt.Columns.Add(col)

            For i As Integer = 0 To dt.Rows.Count - 1
                ' The late-bound comparison turns the status text into a number, so only status 2
                ' gets the image; other rows keep a null image.
                If dt.Rows(i)("Vaziyat").ToString = 2 Then
                    ' Set_Image_Of_Edit runs again for each matching row and builds a new stream
                    ' every time.
                    dt.Rows(i)("Img_Vaziyat") = Set_Image_Of_Edit.GetBuffer
                End If
            Next

            GridDasturat.DataSource = dt
            ' With no tasks, the Molahezat_Tbl row for this profile, date and Gajet_ID may not
            ' exist yet, because the add handler creates it only when the grid is empty. The flag
            ' controls stay off until then.
            If dt.Rows.Count = 0 Then
                Chk_EjazeyeSodourDarad.Enabled = False
                Chk_BetartibAnjamShavad.Enabled = False
                BtnUpdateMolahezat.Enabled = False
            Else
                Chk_EjazeyeSodourDarad.Enabled = True
                Chk_BetartibAnjamShavad.Enabled = True
                BtnUpdateMolahezat.Enabled = True
                ' The flags are loaded only after the grid is bound and has rows.
                Select_Tozihat()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the connection here as well, for when an exception skips the close after
            ' Fill.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Encodes the accept resource image into a memory stream in its original raw format, using a
    ''' temporary PictureBox to hold the image; on failure it shows a message.
    ''' </summary>
    Public Function Set_Image_Of_Edit() As System.IO.MemoryStream
        Dim PictureBox1 As New PictureBox
        Dim MemStream As New System.IO.MemoryStream
        Try
            MemStream = New System.IO.MemoryStream()
            PictureBox1 = New PictureBox()
            PictureBox1.BackgroundImage = My.Resources.accept
            PictureBox1.BackgroundImage.Save(MemStream, PictureBox1.BackgroundImage.RawFormat)
            Return MemStream
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try
    End Function
    ''' <summary>
    ''' Copies the two bit flags of the first Molahezat_Tbl row that matches Profile_ID,
    ''' TarikhDastour and Gajet_ID into the checkboxes; when no row matches, the checkboxes keep
    ''' their previous state.
    ''' </summary>
    Public Sub Select_Tozihat()
        Dim dt_Tozihat As New DataTable
        Dim cn_Tozihat As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cn_Tozihat.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn_Tozihat
            cmd.CommandText = "select Bayad_Poshte_Sareham_Ejrashavad ,Ejaze_Ejafekardan_darad from Molahezat_Tbl where Profile_ID=@Profile_ID and Tarikhe_Sodour=@Tarikhe_Sodour and Gajet_ID=@Gajet_ID  "
            cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = TarikhDastour
            cmd.Parameters.Add("@Gajet_ID", SqlDbType.NVarChar, 10).Value = Gajet_ID
            adptr.SelectCommand = cmd
            adptr.SelectCommand.ExecuteNonQuery()
            adptr.Fill(dt_Tozihat)
            If cn_Tozihat.State = ConnectionState.Open Then cn_Tozihat.Close()
            If dt_Tozihat.Rows.Count > 0 Then
                ' Bit columns come back as Boolean values, so each flag maps directly to one
                ' checkbox.
                If dt_Tozihat.Rows(0)("Bayad_Poshte_Sareham_Ejrashavad") = True Then
                    Chk_BetartibAnjamShavad.Checked = True
                Else
                    Chk_BetartibAnjamShavad.Checked = False
                End If
                If dt_Tozihat.Rows(0)("Ejaze_Ejafekardan_darad") = True Then
                    Chk_EjazeyeSodourDarad.Checked = True
                Else
                    Chk_EjazeyeSodourDarad.Checked = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn_Tozihat.State = ConnectionState.Open Then cn_Tozihat.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends one work order to the stored procedure, one parameter per argument. The issue date
    ''' comes from the TarikhDastour field and is not an argument. The Profile_ID and Gajet_ID
    ''' arguments hide the fields of the same name inside this method.
    ''' </summary>
    Public Sub insert_into_Dastour_Tbl(Dastour_ID As Guid, Faaliyat_ID As Integer, Sader_Konande_Personal_ID As Integer, Profile_ID As Integer,
                                          Saate_Sodour As String, Gajet_ID As Integer, Noe_Dastour As Integer, PM_Code As String, Vista_Tag As String,
                                       Code_PM_SaderShode_Estandard_Mibashad As Boolean, Shomare_Record_File_Excel As Integer, Vaziyat As Integer, Mane_Darad As Boolean, Code_Mane_ID As Integer, Tavasote_mojriha_bargiri_shod As Boolean)


        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmdAdd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cmdAdd = New SqlClient.SqlCommand
            cn.Open()
            cmdAdd.CommandType = CommandType.StoredProcedure
            cmdAdd.Connection = cn
            cmdAdd.CommandText = "StoredProcedure2"
            cmdAdd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            cmdAdd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            cmdAdd.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            cmdAdd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            ' The only value taken from form state instead of from the arguments.
            cmdAdd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = TarikhDastour
            cmdAdd.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar, 5).Value = Saate_Sodour
            cmdAdd.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            cmdAdd.Parameters.Add("@Noe_Dastour", SqlDbType.Int).Value = Noe_Dastour
            cmdAdd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            cmdAdd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            cmdAdd.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit).Value = Code_PM_SaderShode_Estandard_Mibashad
            cmdAdd.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt).Value = Shomare_Record_File_Excel
            cmdAdd.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = Vaziyat
            cmdAdd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = Mane_Darad
            cmdAdd.Parameters.Add("@Code_Mane_ID", SqlDbType.Int).Value = Code_Mane_ID
            cmdAdd.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit).Value = Tavasote_mojriha_bargiri_shod
            cmdAdd.ExecuteNonQuery()
            ' Set before the grid reload, which catches and shows its own errors, so a failed
            ' reload does not clear the success flag.
            Dastour_Sabt_Shod = True
            Select_My_Work()
            MsgBox("دستور کار جدید با موفقیت ثبت شد", MsgBoxStyle.Information, "دستور کا")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the Persian year, month and day of today and zero-pads month and day to two digits:
    ''' month 3 becomes "03", month 11 stays "11". The 10-character result fits the NVarChar(10)
    ''' date parameters; after an error it shows a message and returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim X, Y, Z, W As String
            W = objPersian.GetYear(Now.Date)
            Z = objPersian.GetMonth(Now.Date)
            ' Z is a String, so the integer from the calendar is converted before its length is
            ' tested.
            If Z.ToString.Length < 2 Then Y = "0" & Z Else Y = Z
            Z = objPersian.GetDayOfMonth(Now.Date)
            If Z.ToString.Length < 2 Then X = "0" & Z Else X = Z
            Return W + "/" + Y + "/" + X

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Stores the first column of the first Vista_Tag_Tbl row for the PM code in Vista_Tag_id, or
    ''' "" when no row matches; if the query throws, the field keeps its previous value.
    ''' </summary>
    Public Sub Get_Vista_Tag(PM_Code As String)
        Dim dt As New DataTable
        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            adptr.SelectCommand = cmd
            adptr.SelectCommand.ExecuteNonQuery()
            adptr.Fill(dt)
            If cn.State = ConnectionState.Open Then cn.Close()
            If dt.Rows.Count > 0 Then
                Vista_Tag_id = dt.Rows(0)(0)
            Else
                Vista_Tag_id = ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Order matters: duplicate check, input check, tag lookup, flags row creation on the first
    ''' task, then the insert and its reload.
    ''' </summary>
    Private Sub BtnAdd_DastureAmal_Click(sender As Object, e As EventArgs) Handles BtnAdd_DastureAmal.Click
        Dim Dastor_ID As Guid
        Dim Shamsi As New System.Globalization.PersianCalendar
        Dim Saat As String
        Try
            ' Runs before the empty-input check, so the duplicate query also runs with an empty PM
            ' code; answering No stops the add, and Yes continues.
            If is_Duplicate_task(DrpFaaliyat.SelectedValue, TxtPMcode.Text, TarikhDastour) Then
                If MsgBox("امروز برای منهول مورد نظر چنین دستوری صادر شده است، آیا دوباره این دستور را صادر می نمایید؟", MsgBoxStyle.YesNo, "دستور کار") = MsgBoxResult.No Then Exit Sub
            End If
            Dastor_ID = Guid.NewGuid
            ' The message names the PM code, but the test also rejects an empty RadTextBox1, which
            ' means no selection has been made yet.
            If TxtPMcode.Text.Length < 1 Or RadTextBox1.Text.Length < 1 Then
                MsgBox("کد پی ام نمی تواند خالی باشد", MsgBoxStyle.Exclamation, "دستور کار")
                Exit Sub
            End If
            Faaliyat_id = DrpFaaliyat.SelectedValue
            ' Vista_Tag_id is a form field. If no tag matches this PM code, it is set to empty.
            Get_Vista_Tag(TxtPMcode.Text)
            ' An empty grid means no task is listed yet for this profile and date, so the flags
            ' row is created first; that gives Select_Tozihat and the update button a row to read
            ' and change.
            If GridDasturat.Rows.Count = 0 Then Insert_Molahezat()
            ' Neither part is padded: 9 hours 5 minutes gives "9:5", and the longest value,
            ' "23:59", fits the 5-character parameter.
            Saat = Now.Hour & ":" & Now.Minute
            Dastour_Sabt_Shod = False
            ' The issuer is FrmBazres.Current_Profile_ID. The fixed values are Noe_Dastour 1, a
            ' standard PM code, Excel record 0, Vaziyat 1, no obstacle and obstacle code 0. Since
            ' only Vaziyat 2 is highlighted, new tasks appear without colour.
            insert_into_Dastour_Tbl(Dastor_ID, Faaliyat_id, FrmBazres.Current_Profile_ID, Profile_ID, Saat, Gajet_ID, 1, TxtPMcode.Text, Vista_Tag_id, True, 0, 1, False, 0, False)
            ' insert_into_Dastour_Tbl shows its own errors and does not rethrow, so the PM code is
            ' cleared only when the insert succeeded.
            If Dastour_Sabt_Shod Then TxtPMcode.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when any Dastour_Tbl row matches the activity, PM code and date. After a query
    ''' error it shows the message and returns the default False, so the add goes ahead.
    ''' </summary>
    Private Function is_Duplicate_task(Faaliyat_id As Integer, PM_CODE As String, task_date As String) As Boolean
        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Dim dt As New DataTable
        Try
            cmd = New SqlClient.SqlCommand
            cn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "select * from Dastour_Tbl where Faaliyat_id=@Faaliyat_id and PM_CODE=@PM_CODE and Tarikhe_Sodour=@Tarikhe_Sodour"
            cmd.Parameters.Add("@Faaliyat_id", SqlDbType.BigInt).Value = Faaliyat_id
            cmd.Parameters.Add("@PM_CODE", SqlDbType.NVarChar).Value = PM_CODE
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = task_date
            adptr.SelectCommand = cmd
            adptr.SelectCommand.ExecuteNonQuery()
            adptr.Fill(dt)
            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Creates the flags row for this profile, date and Gajet_ID with both flags set to 0; errors
    ''' are shown and not rethrown, so the add handler still goes on to insert the task.
    ''' </summary>
    Public Sub Insert_Molahezat()
        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmdAdd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cmdAdd = New SqlClient.SqlCommand
            cn.Open()
            cmdAdd.CommandType = CommandType.Text
            cmdAdd.Connection = cn
            cmdAdd.CommandText = "Insert into Molahezat_Tbl (Tarikhe_Sodour,Gajet_ID,Profile_ID,Bayad_Poshte_Sareham_Ejrashavad,Ejaze_Ejafekardan_darad) VALUES (@Tarikhe_Sodour,@Gajet_ID,@Profile_ID,0,0)"
            cmdAdd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            cmdAdd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = TarikhDastour
            cmdAdd.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            cmdAdd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current state of both checkboxes to the Molahezat_Tbl row that matches
    ''' TarikhDastour, Gajet_ID and Profile_ID.
    ''' </summary>
    Private Sub BtnUpdateMolahezat_Click(sender As Object, e As EventArgs) Handles BtnUpdateMolahezat.Click
        Dim dt As New DataTable
        Dim cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim adptr As New SqlClient.SqlDataAdapter
        Try
            cn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "UPDATE Molahezat_Tbl SET Ejaze_Ejafekardan_darad=@Ejaze_Ejafekardan_darad,Bayad_Poshte_Sareham_Ejrashavad=@Bayad_Poshte_Sareham_Ejrashavad WHERE Tarikhe_Sodour=@Tarikhe_Sodour and Gajet_ID=@Gajet_ID and Profile_ID=@Profile_ID "
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = TarikhDastour
            cmd.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            If Chk_EjazeyeSodourDarad.Checked = True Then
                cmd.Parameters.Add("@Ejaze_Ejafekardan_darad", SqlDbType.Bit).Value = True
            Else
                cmd.Parameters.Add("@Ejaze_Ejafekardan_darad", SqlDbType.Bit).Value = False
            End If
            If Chk_BetartibAnjamShavad.Checked = True Then
                cmd.Parameters.Add("@Bayad_Poshte_Sareham_Ejrashavad", SqlDbType.Bit).Value = True
            Else
                cmd.Parameters.Add("@Bayad_Poshte_Sareham_Ejrashavad", SqlDbType.Bit).Value = False
            End If

            adptr.SelectCommand = cmd
            adptr.SelectCommand.ExecuteNonQuery()
            MsgBox("ملزومات با موفقیت به روز شد", MsgBoxStyle.Information, "دستور کار")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' RadGridView reuses row elements while scrolling, so rows that are not status 2 must clear
    ''' the local colour values; otherwise the green would carry over to other rows.
    ''' </summary>
    Private Sub MasterTemplate_RowFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.RowFormattingEventArgs) Handles GridDasturat.RowFormatting
        If e.RowElement.RowInfo.Cells("Vaziyat").Value.ToString = 2 Then
            ' BackColor shows only when DrawFill is on and the gradient is solid, so both are set
            ' before the colour.
            CType(e.RowElement, Telerik.WinControls.UI.LightVisualElement).DrawFill = True
            CType(e.RowElement, Telerik.WinControls.UI.LightVisualElement).GradientStyle = Telerik.WinControls.GradientStyles.Solid
            e.RowElement.BackColor = Color.PaleGreen
        Else
            e.RowElement.ResetValue(Telerik.WinControls.VisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.GradientStyleProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)
        End If
    End Sub
#End Region
End Class
