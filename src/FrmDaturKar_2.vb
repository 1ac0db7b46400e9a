' Lets a user pick a person through a selection dialog, then issue work orders for that person's
' Profile_ID and Gajet_ID on today's Persian-calendar date, and set two per-day flags. Today_Date
' is built once on load, and every query and insert uses it as the date key. Choosing a person
' turns on the add controls and calls Select_My_Work, which fills the grid and, when rows exist,
' loads the flags through Select_Tozihat. Adding an order checks for a same-day duplicate, looks
' up a tag for the PM code, creates the Molahezat_Tbl row when the grid is empty, inserts the
' order and refreshes the grid. Each database call opens its own connection and shows errors in a
' message box.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports Telerik.WinControls.Localization
Imports ESRI.ArcGIS.SystemUI
Imports System
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Public Class FrmDaturKar_2

    ''' <summary>
    ''' Copied into RadTextBox1 only after FrmEntekhabeMojri closes with OK, so it has to be set by
    ''' the time that dialog returns.
    ''' </summary>
    Public Mojri_Name As String = ""
    ''' <summary>
    ''' Profile_ID and Gajet_ID key every select, insert and update on this form, and stay at -1
    ''' unless assigned from outside.
    ''' </summary>
    Public Profile_ID As Integer = -1
    Public Gajet_ID As Integer = -1


    ''' <summary>
    ''' Set from the dropdown's SelectedValue just before each insert.
    ''' </summary>
    Dim Faaliyat_id As Integer = -1
    Dim Nase_personal_id As Integer = 5
    ''' <summary>
    ''' Holds the date as "YYYY/MM/DD", with month and day zero-padded by Create_Date, which matches
    ''' the NVarChar(10) date parameters used throughout.
    ''' </summary>
    Dim Today_Date As String
    Dim objPersian As New Globalization.PersianCalendar
    Dim Bayad_Poshte_Sareham_Ejrashavad As Boolean = False
    Dim Ejaze_Ejafekardan_darad As Boolean = False

    ''' <summary>
    ''' Holds the tag found by Get_Vista_Tag. A lookup that finds no row leaves whatever value was
    ''' there before, which starts as an empty string.
    ''' </summary>
    Dim Vista_Tag_id As String = ""

    Private Sub FrmDaturKar_2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Sets the Telerik grid's text provider before any grid is shown, so grid strings come
        ' from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

        ' Adding, flag updates, PM-code entry and activity choice stay disabled until a person is
        ' chosen and the grid has been loaded.
        BtnAdd_DastureAmal.Enabled = False
        Me.BtnUpdateMolahezat.Enabled = False

        Me.TxtPMcode.Enabled = False
        Me.DrpFaaliyat.Enabled = False

        DrpFaaliyat.SelectedIndex = 0

        ' Computed once here, so a form left open past midnight keeps using the earlier date for
        ' every query and insert.
        Today_Date = Create_Date()

        Show_Faaliyat_List()

    End Sub

    Private Sub Show_Faaliyat_List()

        Dim objFaol As New ClsFaaliyat_Tbl
        Dim dt_Mojri As New DataTable

        Try

            ' Binds the dropdown to all activity rows, shows Faaliyate_Title and uses Faaliyat_ID
            ' as the SelectedValue later passed to the duplicate check and the insert.
            DrpFaaliyat.DataSource = objFaol.Fun_Faaliyat_Tbl_Select_ALL
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try

    End Sub

    Private Sub BtnEntekhabeKarmand_Click(sender As System.Object, e As System.EventArgs) Handles BtnEntekhabeKarmand.Click

        ' Checks the add permission before the selection dialog opens, so a refused user never
        ' reaches it.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تاریخچه_منهول, ACL.Enum_Command.اضافه) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If

        ' The dialog is set to the daily order type and its date is fixed to today, with the date
        ' box disabled so it cannot be changed there.
        FrmEntekhabeMojri.Dastor_type = FrmEntekhabeMojri.Enum_dastor_type.روزانه
        FrmEntekhabeMojri.MaskedTextBox1.Text = Today_Date
        ' Turns "YYYY/MM/DD" into the integer YYYYMMDD: Left 4 gives the year, Left 7 gives
        ' "YYYY/MM" whose Right 2 is the month, and Right 2 of the whole string is the day, so
        ' month "07" and day "05" end in ...0705.
        FrmEntekhabeMojri.Tarikh_Dastoor_Mojri = CInt(Val(Strings.Left(Today_Date, 4) & Strings.Right(Strings.Left(Today_Date, 7), 2) & Strings.Right(Today_Date, 2)))
        FrmEntekhabeMojri.MaskedTextBox1.Enabled = False


        If FrmEntekhabeMojri.ShowDialog() = Windows.Forms.DialogResult.OK Then

            RadTextBox1.Text = Mojri_Name

            BtnAdd_DastureAmal.Enabled = True
            Me.TxtPMcode.Enabled = True
            Me.DrpFaaliyat.Enabled = True

            ' Loads today's orders for the chosen profile, which also decides whether the flag
            ' controls become enabled.
            Select_My_Work()

        End If

    End Sub

    ''' <summary>
    ''' Fills GridDasturat with the chosen profile's orders for Today_Date and adds an image column
    ''' that marks finished rows. The flag controls are then enabled only when rows exist.
    ''' </summary>
    Function Select_My_Work() As DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim Dt As New DataTable()

        Try
            con.Open()
            com.CommandType = CommandType.StoredProcedure
            com.Connection = con

            com.CommandText = "Dastour_Tbl_Select_all_filterby_Profile_ID_and_Tarikhe_Sodour"

            com.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            com.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date


            Da.SelectCommand = com
            Da.SelectCommand.ExecuteNonQuery()

            Da.Fill(Dt)

            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            '----- بارگذاری عکس -----
            Dim Img_coll As New DataColumn("Img_Vaziyat", GetType(Byte()))
            ' The new column is left as DBNull on every row except those whose Vaziyat is 2.
            Img_coll.AllowDBNull = True
            Dt.Columns.Add(Img_coll)
            For i As Integer = 0 To Dt.Rows.Count - 1
                ' Vaziyat is read as text and compared with the number 2, so only rows whose value
                ' converts to 2 get the accept image bytes.
                If Dt.Rows(i)("Vaziyat").ToString = 2 Then
                    Dt.Rows(i)("Img_Vaziyat") = Set_Image_Of_Edit().GetBuffer
                End If
            Next

            GridDasturat.DataSource = Dt

            ' With no orders for today there is no Molahezat row to edit yet, so the flag
            ' checkboxes and update button stay disabled.
            If Dt.Rows.Count = 0 Then
                Chk_EjazeyeSodourDarad.Enabled = False
                Chk_BetartibAnjamShavad.Enabled = False
                Me.BtnUpdateMolahezat.Enabled = False

            Else
                Chk_EjazeyeSodourDarad.Enabled = True
                Chk_BetartibAnjamShavad.Enabled = True
                Me.BtnUpdateMolahezat.Enabled = True
                ' The flags are read only when orders exist, because Insert_Molahezat creates
                ' their row together with the first order of the day.
                Select_Tozihat()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Draws the accept resource into a new MemoryStream in its original raw format and returns the
    ''' stream for use as grid cell bytes. On an exception it shows a message and returns Nothing.
    ''' </summary>
    Function Set_Image_Of_Edit() As System.IO.MemoryStream

        Dim pictureBox1 As New PictureBox
        Dim ThumbMstream As New IO.MemoryStream
        Try
            ThumbMstream = New System.IO.MemoryStream()
            pictureBox1 = New PictureBox()
            pictureBox1.BackgroundImage = My.Resources.accept
            pictureBox1.BackgroundImage.Save(ThumbMstream, pictureBox1.BackgroundImage.RawFormat)
            Return ThumbMstream
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try

    End Function

    ''' <summary>
    ''' Reads the two Molahezat_Tbl flags for the current profile, date and Gajet_ID into the
    ''' checkboxes. If no row matches, both checkboxes keep their current state.
    ''' </summary>
    Sub Select_Tozihat()

        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim Dt As New DataTable()

        Try
            con.Open()
            com.CommandType = CommandType.Text
            com.Connection = con

            com.CommandText = "select Bayad_Poshte_Sareham_Ejrashavad ,Ejaze_Ejafekardan_darad from Molahezat_Tbl where Profile_ID=@Profile_ID and Tarikhe_Sodour=@Tarikhe_Sodour and Gajet_ID=@Gajet_ID  "

            com.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            com.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date
            com.Parameters.Add("@Gajet_ID", SqlDbType.NVarChar, 10).Value = Gajet_ID


            Da.SelectCommand = com
            Da.SelectCommand.ExecuteNonQuery()

            Da.Fill(Dt)

            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            If Dt.Rows.Count > 0 Then
                ' Only the first matching row is used, and each bit value sets its checkbox
                ' directly.
                If Dt.Rows(0).Item("Bayad_Poshte_Sareham_Ejrashavad") = True Then
                    Chk_BetartibAnjamShavad.Checked = True
                Else
                    Chk_BetartibAnjamShavad.Checked = False
                End If

                If Dt.Rows(0).Item("Ejaze_Ejafekardan_darad") = True Then
                    Chk_EjazeyeSodourDarad.Checked = True
                Else
                    Chk_EjazeyeSodourDarad.Checked = False
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Inserts one order row through the StoredProcedure2 procedure and then reloads the grid. The
    ''' date is taken from Today_Date, not from an argument, and every parameter is added with an
    ''' explicit SQL type and size.
    ''' </summary>
    Sub insert_into_Dastour_Tbl(ByVal Dastour_ID As Guid, ByVal Faaliyat_ID As Integer,
                                ByVal Sader_Konande_Personal_ID As Integer, ByVal Profile_ID As Integer,
                                ByVal Saate_Sodour As String, ByVal Gajet_ID As Integer,
                                ByVal Noe_Dastour As Integer, ByVal PM_Code As String, ByVal Vista_Tag As String,
                                ByVal Code_PM_SaderShode_Estandard_Mibashad As Boolean, ByVal Shomare_Record_File_Excel As Integer,
                                ByVal Vaziyat As Integer, ByVal Mane_Darad As Boolean, ByVal Code_Mane_ID As Integer,
                                ByVal Tavasote_mojriha_bargiri_shod As Boolean)

        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cm As New SqlCommand
        Dim da As New SqlDataAdapter

        Try
            cm = New SqlCommand

            cn.Open()
            cm.CommandType = CommandType.StoredProcedure
            cm.Connection = cn

            cm.CommandText = "StoredProcedure2"

            cm.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            cm.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            cm.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            cm.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            cm.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date
            cm.Parameters.Add("@Saate_Sodour", SqlDbType.NVarChar, 5).Value = Saate_Sodour
            cm.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            cm.Parameters.Add("@Noe_Dastour", SqlDbType.Int).Value = Noe_Dastour
            cm.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            cm.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            cm.Parameters.Add("@Code_PM_SaderShode_Estandard_Mibashad", SqlDbType.Bit).Value = True
            cm.Parameters.Add("@Shomare_Record_File_Excel", SqlDbType.BigInt).Value = Shomare_Record_File_Excel
            cm.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = Vaziyat
            cm.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = Code_Mane_ID
            cm.Parameters.Add("@Code_Mane_ID", SqlDbType.Int).Value = Code_Mane_ID
            cm.Parameters.Add("@Tavasote_mojriha_bargiri_shod", SqlDbType.Bit).Value = False

            cm.ExecuteNonQuery()

            ' Reloading right after the insert makes the new row visible and re-enables the flag
            ' controls once the grid is no longer empty.
            Select_My_Work()

            MsgBox("دستور کار جدید با موفقیت ثبت شد", MsgBoxStyle.Information, "دستور کا")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Builds today's Persian date as "YYYY/MM/DD", padding one-digit values, so month 7 becomes
    ''' "07" and day 5 becomes "05". On an exception it shows a message and the function returns
    ''' Nothing.
    ''' </summary>
    Function Create_Date() As String
        Dim Raaz As String
        Dim Maah As String
        Dim Saal As String
        Try

            Saal = objPersian.GetYear(Now.Date)

            Maah = objPersian.GetMonth(Now.Date)
            ' Maah holds the month as text, so a length of 1 means a single digit that needs a
            ' leading zero to keep the format ten characters long.
            If Maah.ToString.Length < 2 Then
                Maah = "0" & Maah
            End If

            Raaz = objPersian.GetDayOfMonth(Now.Date)
            If Raaz.ToString.Length < 2 Then
                Raaz = "0" & Raaz
            End If
            Create_Date = Saal & "/" & Maah & "/" & Raaz

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the tag stored for a PM code and writes the first column of the first matching row
    ''' into Vista_Tag_id. It returns nothing directly, so the caller reads the field afterwards.
    ''' </summary>
    Sub Get_Vista_Tag(ByVal PM_Code As String)

        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim Dt As New DataTable()

        Try
            con.Open()
            com.CommandType = CommandType.Text
            com.Connection = con

            com.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"

            com.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code

            Da.SelectCommand = com
            Da.SelectCommand.ExecuteNonQuery()

            Da.Fill(Dt)

            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            If Dt.Rows.Count > 0 Then
                Vista_Tag_id = Dt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try

    End Sub

    Private Sub BtnAdd_DastureAmal_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd_DastureAmal.Click
        Dim EMPref As New Globalization.PersianCalendar
        Dim Dastour_ID As Guid
        Dim Current_Time As String
        Try

            ' Runs before the empty-field check, asking whether the same activity was already
            ' issued today for this PM code. If so, the user must answer Yes to issue it again.
            If is_Duplicate_task(DrpFaaliyat.SelectedValue, TxtPMcode.Text, Today_Date) Then
                If MsgBox("امروز برای منهول مورد نظر چنین دستوری صادر شده است، آیا دوباره این دستور را صادر می نمایید؟", MsgBoxStyle.YesNo, "دستور کار") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If


            Dastour_ID = Guid.NewGuid

            ' Both the PM code and the chosen person's name must be non-empty. The message text
            ' refers only to the PM code.
            If TxtPMcode.Text.Length < 1 Or RadTextBox1.Text.Length < 1 Then
                MsgBox("کد پی ام نمی تواند خالی باشد", MsgBoxStyle.Exclamation, "دستور کار")
                Exit Sub
            End If

            Faaliyat_id = DrpFaaliyat.SelectedValue

            ' Must run before the insert call, which passes the Vista_Tag_id that this lookup
            ' sets.
            Get_Vista_Tag(TxtPMcode.Text)

            ' An empty grid means no orders yet for today, so the Molahezat_Tbl row is created
            ' with both flags at 0 before the first order is added.
            If Me.GridDasturat.Rows.Count = 0 Then
                Insert_Molahezat()
            End If


            ' Hour and minute are not padded, so 9:05 becomes "9:5". Values never exceed five
            ' characters, which fits the NVarChar(5) parameter.
            Current_Time = Now.Hour & ":" & Now.Minute


            ' Every new order is sent with order type 1, record number 0 and Vaziyat 1, so it is
            ' not highlighted until its Vaziyat later becomes 2. The issuer ID comes from
            ' FrmBazres.Current_Profile_ID.
            insert_into_Dastour_Tbl(Dastour_ID, Faaliyat_id, FrmBazres.Current_Profile_ID, Profile_ID, Current_Time, Gajet_ID, 1, TxtPMcode.Text, Vista_Tag_id, True, 0, 1, False, 0, False)

            ' Clearing the code after a successful add stops the same order from being resent by a
            ' second click.
            TxtPMcode.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any order row already has this activity, PM code and date. If the query
    ''' throws, a message is shown and the function ends without setting a result, which yields
    ''' False.
    ''' </summary>
    Private Function is_Duplicate_task(Faaliyat_id As Integer, PM_CODE As String, task_date As String) As Boolean
        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cm As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable

        Try
            cm = New SqlCommand
            cn.Open()

            cm.CommandType = CommandType.Text
            cm.Connection = cn

            cm.CommandText = "select * from Dastour_Tbl where Faaliyat_id=@Faaliyat_id and PM_CODE=@PM_CODE and Tarikhe_Sodour=@Tarikhe_Sodour"

            cm.Parameters.Add("@Faaliyat_id", SqlDbType.BigInt).Value = Faaliyat_id
            cm.Parameters.Add("@PM_CODE", SqlDbType.NVarChar).Value = PM_CODE
            cm.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = task_date

            da.SelectCommand = cm
            da.SelectCommand.ExecuteNonQuery()

            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Creates the per-day Molahezat_Tbl row for the current date, Gajet_ID and profile, with both
    ''' flags set to 0. This row is what Select_Tozihat reads and the update button changes.
    ''' </summary>
    Sub Insert_Molahezat()

        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cm As New SqlCommand
        Dim da As New SqlDataAdapter

        Try
            cm = New SqlCommand

            cn.Open()
            cm.CommandType = CommandType.Text
            cm.Connection = cn


            cm.CommandText = "Insert into Molahezat_Tbl (Tarikhe_Sodour,Gajet_ID,Profile_ID,Bayad_Poshte_Sareham_Ejrashavad,Ejaze_Ejafekardan_darad) VALUES (@Tarikhe_Sodour,@Gajet_ID,@Profile_ID,0,0)"

            cm.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            cm.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date
            cm.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID

            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes both checkbox states to the Molahezat_Tbl row for today, the Gajet_ID and the
    ''' profile. The update command runs through the adapter's SelectCommand, and the success
    ''' message follows whenever no exception is thrown.
    ''' </summary>
    Private Sub BtnUpdateMolahezat_Click(sender As System.Object, e As System.EventArgs) Handles BtnUpdateMolahezat.Click
        ' These locals share their names with the form fields but are not used by this handler.
        Dim Ejaze_Ejafekardan_darad As Boolean
        Dim Bayad_Poshte_Sareham_Ejrashavad As Boolean
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim Dt As New DataTable()
        Try
            con.Open()
            com.CommandType = CommandType.Text
            com.Connection = con
            com.CommandText = "UPDATE Molahezat_Tbl SET Ejaze_Ejafekardan_darad=@Ejaze_Ejafekardan_darad,Bayad_Poshte_Sareham_Ejrashavad=@Bayad_Poshte_Sareham_Ejrashavad WHERE Tarikhe_Sodour=@Tarikhe_Sodour and Gajet_ID=@Gajet_ID and Profile_ID=@Profile_ID "

            com.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date
            com.Parameters.Add("@Gajet_ID", SqlDbType.BigInt).Value = Gajet_ID
            com.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID

            If Chk_EjazeyeSodourDarad.Checked = True Then
                com.Parameters.Add("@Ejaze_Ejafekardan_darad", SqlDbType.Bit).Value = True
            Else
                com.Parameters.Add("@Ejaze_Ejafekardan_darad", SqlDbType.Bit).Value = False
            End If

            If Chk_BetartibAnjamShavad.Checked = True Then
                com.Parameters.Add("@Bayad_Poshte_Sareham_Ejrashavad", SqlDbType.Bit).Value = True
            Else
                com.Parameters.Add("@Bayad_Poshte_Sareham_Ejrashavad", SqlDbType.Bit).Value = False
            End If

            Da.SelectCommand = com
            Da.SelectCommand.ExecuteNonQuery()

            MsgBox("ملزومات با موفقیت به روز شد", MsgBoxStyle.Information, "دستور کار")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows the import form modally, then disposes it so the next click gets a fresh default
    ''' instance.
    ''' </summary>
    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        Excel_File_Import.ShowDialog()
        Excel_File_Import.Dispose()
    End Sub

    ''' <summary>
    ''' Paints rows whose Vaziyat is 2 with a solid pale-green fill and resets the others, matching
    ''' the rows that got the accept image in Select_My_Work.
    ''' </summary>
    Private Sub MasterTemplate_RowFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.RowFormattingEventArgs) Handles GridDasturat.RowFormatting

        ' Vaziyat must be present in the grid's data, or the cell lookup fails while the grid is
        ' drawing.
        If e.RowElement.RowInfo.Cells("Vaziyat").Value.ToString = 2 Then

            e.RowElement.DrawFill = True
            e.RowElement.GradientStyle = Telerik.WinControls.GradientStyles.Solid
            e.RowElement.BackColor = Color.PaleGreen
        Else

            ' The grid reuses row elements while scrolling, so the local fill values are cleared
            ' here. Without this, a reused element would keep the green background on a row that
            ' should not have it.
            e.RowElement.ResetValue(LightVisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(LightVisualElement.GradientStyleProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)

        End If

    End Sub

End Class
