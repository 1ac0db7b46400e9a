''' <summary>
''' Builds a report form that counts archive records per title, region and district for one activity
''' over a Persian-calendar date range. On load it switches the Telerik grid to Persian text, fills
''' both date boxes with today's Persian date, and loads the activity dropdown. Clicking Show checks
''' both dates, turns them into compact yyyyMMdd strings and passes them to show_info. show_info
''' picks one of three SQL queries based on the region and district held in FrmBazres, then binds
''' the counts to RadGridView2.
''' </summary>
Public Class FrmGozaresh_2
    ''' <summary>
    ''' Holds the value returned by Create_Date and is used only to prefill the two date boxes at
    ''' load.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Turns the Gregorian Now.Date into Persian year, month and day parts for Create_Date.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar
    
    Private Sub FrmGozaresh_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=============== Change RadGrid Local
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        '==================Create Date
        Today_Date = Create_Date()
        ' Both boxes start on the same day, so the default range covers only today.
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date

        ' The dropdown is filled at load so that show_info can read DrpFaaliyat.SelectedValue when
        ' Show is clicked.
        Show_Faaliyat_List()
    End Sub
    ''' <summary>
    ''' Joins the Persian year, a two-digit month and a two-digit day with slashes. For example,
    ''' year 1402, month 7 and day 5 give "1402/07/05", which is the 10-character shape
    ''' BtnShow_Click expects. If an exception occurs, the function shows its message and returns
    ''' Nothing.
    ''' </summary>
    Function Create_Date() As String
        Try

            Dim varsal As String = objPersian.GetYear(Now.Date)
            Dim varmah As String = objPersian.GetMonth(Now.Date)
            Dim varmonth1 As String = ""
            ' Single-digit months get a leading zero so the month always sits at positions 6–7 of
            ' the string.
            If varmah.ToString.Length < 2 Then
                varmonth1 = "0" & varmah
            Else : varmonth1 = varmah
            End If

            Dim varrooz As String = objPersian.GetDayOfMonth(Now.Date)
            Dim varrooz1 As String = ""
            ' Single-digit days are padded the same way, so the day is always the last two
            ' characters.
            If varrooz.ToString.Length < 2 Then
                varrooz1 = "0" & varrooz
            Else : varrooz1 = varrooz
            End If

            Return varsal & "/" & varmonth1 & "/" & varrooz1

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Function

    Private Sub Show_Faaliyat_List()
        Dim Faaliyat_tbl As New ClsFaaliyat_Tbl
        Dim Faaliyat_Table As New DataTable
        Try
            Faaliyat_Table = Faaliyat_tbl.Fun_Faaliyat_Tbl_Select_ALL()

            DrpFaaliyat.DataSource = Faaliyat_Table
            ' These column names must match the columns of the table from
            ' Fun_Faaliyat_Tbl_Select_ALL. ValueMember makes SelectedValue return the activity ID
            ' used by show_info.
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"

        Catch ex As Exception
            ' Style 48 + 0 means an exclamation icon with only an OK button.
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", 48 + 0, "بخش ها")

        End Try
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click

        Dim date1 As String
        Dim date2 As String

        Dim temp As Integer = 0

        ' Exactly 10 characters is required because the slicing below reads fixed positions of a
        ' yyyy/MM/dd string.
        If MaskedTextBox1.Text.Length <> 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
            Exit Sub

        End If
        If MaskedTextBox2.Text.Length <> 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()
            Exit Sub
        End If

        ' The wait cursor is reset after show_info returns. show_info catches its own exceptions,
        ' so the reset line is reached.
        Me.Cursor = Cursors.WaitCursor

        ' Keeps characters 1–4, 6–7 and 9–10. For example, "1402/07/05" becomes "1402" & "07" &
        ' "05" = "14020705". Because this is the same reshaping the SQL applies to Tarikhe_Sodour,
        ' comparing the fixed-width digit strings orders them by date.
        date1 = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        date2 = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)

        show_info(date1, date2)
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Runs a grouped count query over the chosen range and activity, then shows the result in
    ''' RadGridView2. Errors are shown in a message box, and the connection is closed in Finally.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim Tbl As New DataTable
        Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)

        Try
            ' If nothing is selected or the value is not numeric, the conversion throws and the
            ' Catch shows the message.
            Dim Faaliyat_ID As Integer = CType(DrpFaaliyat.SelectedValue, Integer)

            Con.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = Con

            ' Allows up to 300 seconds, since the date filter runs string functions on every
            ' joined row.
            cmd.CommandTimeout = 300

            ' Create_Fields opens and closes its own connection, so this call does not touch Con.
            Dim Str_Field As String = Create_Fields(Faaliyat_ID)
            ' Three cases: the 120 branch counts every region; otherwise "ALL Area" limits the
            ' query to the current region, and any other title limits it to the current district.
            If Not FrmBazres.Current_Manategh_ID = 120 Then 'shahrdari
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    ' Same query as the other branches, with an extra filter on Mantaghe_ID.
                    cmd.CommandText = "SELECT  dbo.Code_Mane_Tbl.Mane_Title AS عنوان, COUNT(dbo.Archive_Tbl.Archive_ID) AS تعداد, dbo.Mantaghe_Tbl.Mantaghe_Title as منطقه, dbo.Nahiye_Tbl.Nahiye_Title as ناحیه FROM  dbo.Code_Mane_Tbl RIGHT OUTER JOIN dbo.Vista_Tag_Tbl INNER JOIN  dbo.Dastour_Tbl ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Nahiye_Tbl ON dbo.Vista_Tag_Tbl.Navahi_ID = dbo.Nahiye_Tbl.Nahiye_ID INNER JOIN dbo.Mantaghe_Tbl ON dbo.Nahiye_Tbl.Mantaghe_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Code_Mane_Tbl.Code_Mane_ID = dbo.Dastour_Tbl.Code_Mane_ID RIGHT OUTER JOIN dbo.Archive_Tbl ON dbo.Dastour_Tbl.Dastour_ID = dbo.Archive_Tbl.Dastour_ID " & _
    " WHERE (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and Faaliyat_ID=@Faaliyat_Id and dbo.Mantaghe_Tbl.Mantaghe_ID = @Mantaghe_ID GROUP BY dbo.Code_Mane_Tbl.Mane_Title, dbo.Mantaghe_Tbl.Mantaghe_ID, dbo.Nahiye_Tbl.Nahiye_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title"
                    ' The dates are sent as NVarChar so they compare as text against the reshaped
                    ' Tarikhe_Sodour strings.
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                    cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    ' This branch filters on Nahiye_ID, using FrmBazres.Current_Navahi_ID.
                    cmd.CommandText = "SELECT  dbo.Code_Mane_Tbl.Mane_Title AS عنوان, COUNT(dbo.Archive_Tbl.Archive_ID) AS تعداد, dbo.Mantaghe_Tbl.Mantaghe_Title as منطقه, dbo.Nahiye_Tbl.Nahiye_Title as ناحیه FROM  dbo.Code_Mane_Tbl RIGHT OUTER JOIN dbo.Vista_Tag_Tbl INNER JOIN  dbo.Dastour_Tbl ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Nahiye_Tbl ON dbo.Vista_Tag_Tbl.Navahi_ID = dbo.Nahiye_Tbl.Nahiye_ID INNER JOIN dbo.Mantaghe_Tbl ON dbo.Nahiye_Tbl.Mantaghe_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Code_Mane_Tbl.Code_Mane_ID = dbo.Dastour_Tbl.Code_Mane_ID RIGHT OUTER JOIN dbo.Archive_Tbl ON dbo.Dastour_Tbl.Dastour_ID = dbo.Archive_Tbl.Dastour_ID WHERE (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and Faaliyat_ID=@Faaliyat_Id and Nahiye_ID = @Navahi_ID GROUP BY dbo.Code_Mane_Tbl.Mane_Title, dbo.Mantaghe_Tbl.Mantaghe_ID, dbo.Nahiye_Tbl.Nahiye_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title"
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                    cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            Else
                ' No region or district filter is applied here, so each group can come from any
                ' region.
                cmd.CommandText = "SELECT  dbo.Code_Mane_Tbl.Mane_Title AS عنوان, COUNT(dbo.Archive_Tbl.Archive_ID) AS تعداد, dbo.Mantaghe_Tbl.Mantaghe_Title as منطقه, dbo.Nahiye_Tbl.Nahiye_Title as ناحیه FROM  dbo.Code_Mane_Tbl RIGHT OUTER JOIN dbo.Vista_Tag_Tbl INNER JOIN  dbo.Dastour_Tbl ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Nahiye_Tbl ON dbo.Vista_Tag_Tbl.Navahi_ID = dbo.Nahiye_Tbl.Nahiye_ID INNER JOIN dbo.Mantaghe_Tbl ON dbo.Nahiye_Tbl.Mantaghe_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Code_Mane_Tbl.Code_Mane_ID = dbo.Dastour_Tbl.Code_Mane_ID RIGHT OUTER JOIN dbo.Archive_Tbl ON dbo.Dastour_Tbl.Dastour_ID = dbo.Archive_Tbl.Dastour_ID " & _
    " WHERE (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(Tarikhe_Sodour,4)+right(left(Tarikhe_Sodour,7),2)+right(Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and Faaliyat_ID=@Faaliyat_Id GROUP BY dbo.Code_Mane_Tbl.Mane_Title, dbo.Mantaghe_Tbl.Mantaghe_ID, dbo.Nahiye_Tbl.Nahiye_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title"
                cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            End If

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Fill uses the connection already opened above and leaves it open; Finally closes it.
            da.Fill(Tbl)

            RadGridView2.DataSource = Tbl

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs StoredProcedure13 for the activity and joins each row's Field value into a bracketed,
    ''' comma-separated list. For example, rows A and B give "[A], [B]". If there are no rows, the
    ''' result is Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim Str As String
        Dim Fields As String
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim Tbl As New DataTable
        Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)

        Try
            Con.Open()

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = Con

            cmd.CommandText = "StoredProcedure13"
            cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

            da.SelectCommand = cmd

            ' ExecuteNonQuery runs the procedure once by itself; Fill then runs it again to read
            ' its rows.
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(Tbl)

            For i As Integer = 0 To Tbl.Rows.Count - 1
                ' Str starts as Nothing, and in VB Nothing = "" is True, so the first field gets
                ' no leading comma.
                If Str = "" Then
                    Str = "[" & Tbl.Rows(i).Item("Field").ToString & "]"
                Else
                    Str = Str & ", [" & Tbl.Rows(i).Item("Field").ToString & "]"
                End If
            Next
            Fields = Str

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success or failure, so the connection is released even when the procedure
            ' throws.
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
        Return Fields
    End Function
End Class
