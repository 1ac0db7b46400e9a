' Saves a pipe grade typed on the form into two Access VideoMetri databases. On click, the handler
' finds the pipe joining the two entered manhole codes through SelectJoinPipe_Manhool and takes
' its L_ID. For each database in turn it looks for rows with that L_ID_Video, then either updates
' the grade or inserts a new row. New rows are stamped with Today_Date, which Create_Date sets
' before any write. The database folders come from registry settings read with GetSetting.
Imports System.Globalization
Public Class frmInputGrade
    ''' <summary>
    ''' Shared by Create_Date to turn the current Gregorian date into Persian calendar year, month
    ''' and day.
    ''' </summary>
    Dim objPersian As New PersianCalendar
    Dim Today_Date As String
    ''' <summary>
    ''' Builds the date as year/month/day, padding month and day to two digits; month 7 and day 3
    ''' become 07 and 03. If an exception is raised, its message is shown and the function returns
    ''' without assigning a result.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim D As String
            Dim M As String
            Dim Y As String
            Dim DM As String
            Y = objPersian.GetYear(Now.Date)
            D = objPersian.GetMonth(Now.Date)
            ' The integer from GetMonth is stored in a String, so its length is 1 exactly when the
            ' value is below 10.
            If D.ToString.Length < 2 Then
                M = "0" & D
            Else
                M = D
            End If
            D = objPersian.GetDayOfMonth(Now.Date)
            If D.ToString.Length < 2 Then
                DM = "0" & D
            Else
                DM = D
            End If
            Create_Date = Y & "/" & M & "/" & DM
        Catch ex As Exception
            MsgBox(ex.Message)


        End Try
    End Function

    Private Sub BtnFaaliyat_TblInsert_Click(sender As Object, e As EventArgs) Handles BtnFaaliyat_TblInsert.Click
        Dim Select_JoinPoint_Manhool As New SelectJoinPipe_Manhool
        Dim Table_JoinPoint_Manhool As DataTable
        Dim connect_VideoMetri As New System.Data.OleDb.OleDbConnection
        Dim command_VideoMetri As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
        Dim adaptor_VideoMetri As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Dim table_VideoMetri As DataTable = New DataTable

        Dim connect_VideoMetri_Detail As New System.Data.OleDb.OleDbConnection
        Dim command_VideoMetri_Detail As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
        Dim adaptor_VideoMetri_Detail As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Dim table_VideoMetri_Detail As DataTable = New DataTable
        Today_Date = Create_Date()
        Table_JoinPoint_Manhool = New DataTable
        ' pathMap reads the PathFile setting and pathfile_db reads the PathMap setting; either is
        ' empty when its key is absent.
        Dim pathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Dim pathfile_db As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")

        ' Both connections point to VideoMetri.mdb under a "Man1GIS-ok - videometri" folder below
        ' their setting path, using the Jet 4.0 provider.
        connect_VideoMetri.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathfile_db & "\Man1GIS-ok - videometri\" & "VideoMetri.mdb"
        connect_VideoMetri_Detail.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathMap & "\Man1GIS-ok - videometri\" & "VideoMetri.mdb"

        Select_JoinPoint_Manhool.PMcode_Ebteda = TxtPMCode1.Text
        Select_JoinPoint_Manhool.PMCode_Enteha = TxtPMCode2.Text
        ' Looks up the pipe by its start and end manhole codes; only the first returned row is
        ' used.
        Table_JoinPoint_Manhool = Select_JoinPoint_Manhool.Fun_JoinPipe_Manhool_Select_By_CodePM
        If Table_JoinPoint_Manhool.Rows.Count > 0 Then
            Dim str_L_ID As String = Table_JoinPoint_Manhool.Rows(0).Item("L_ID").ToString
            TxtFID.Text = str_L_ID.ToString

            ' ثبت در جدول تکمیلی
            command_VideoMetri_Detail.Connection = connect_VideoMetri
            ' The command bound to connect_VideoMetri is used here. OleDb binds ? placeholders by
            ' position, not by name, so the AddWithValue calls must follow the order of the ?
            ' marks.
            command_VideoMetri_Detail.CommandText = "SELECT * FROM VideoMetri where L_ID_Video = ?"
            command_VideoMetri_Detail.Parameters.AddWithValue("@L_ID_Video", str_L_ID.ToString)
            adaptor_VideoMetri_Detail.SelectCommand = command_VideoMetri_Detail
            adaptor_VideoMetri_Detail.Fill(table_VideoMetri_Detail)
            ' Clears the parameters so the UPDATE or INSERT below starts with only its own values.
            command_VideoMetri_Detail.Parameters.Clear()
            ' An existing row gets only its grade changed; its date and manhole codes stay as they
            ' were.
            If table_VideoMetri_Detail.Rows.Count > 0 Then
                command_VideoMetri_Detail.CommandText = "UPDATE VideoMetri SET " & _
                "grade=? WHERE L_ID_Video= ?"
                command_VideoMetri_Detail.Parameters.AddWithValue("@grade", TxtGrade.Text)
                ' TxtFID.Text holds the same L_ID, assigned just after the lookup.
                command_VideoMetri_Detail.Parameters.AddWithValue("@L_ID_Video", Me.TxtFID.Text)

            Else
                ' Seven columns receive six parameters, because NameFile is written as a literal
                ' empty string.
                command_VideoMetri_Detail.CommandText = "INSERT INTO VideoMetri " & _
                     "(tarikh,FID,Manhool1,Manhool2,NameFile,grade,L_ID_Video)" & _
                       "VALUES(?,?,?,?,'',?,?)"
                command_VideoMetri_Detail.Parameters.AddWithValue("@tarikh", Today_Date.ToString)
                ' FID is taken from the OBJECTID of the pipe row found by the lookup.
                command_VideoMetri_Detail.Parameters.AddWithValue("@FID", Table_JoinPoint_Manhool.Rows(0).Item("OBJECTID").ToString)
                command_VideoMetri_Detail.Parameters.AddWithValue("@Manhool1", TxtPMCode1.Text)
                command_VideoMetri_Detail.Parameters.AddWithValue("@Manhool2", TxtPMCode2.Text)
                command_VideoMetri_Detail.Parameters.AddWithValue("@grade", TxtGrade.Text)
                command_VideoMetri_Detail.Parameters.AddWithValue("@L_ID_Video", str_L_ID.ToString)

            End If
            ' Fill opened and closed the connection by itself, but ExecuteNonQuery needs it open.
            ' The Finally block closes it even when the write throws, and that exception still
            ' leaves this handler.
            connect_VideoMetri.Open()
            Try
                command_VideoMetri_Detail.ExecuteNonQuery()
            Finally
                connect_VideoMetri.Close()
                connect_VideoMetri.Dispose()
            End Try
            table_VideoMetri_Detail.Dispose()
            adaptor_VideoMetri_Detail.Dispose()
            command_VideoMetri_Detail.Dispose()
            connect_VideoMetri.Dispose()

            ' ثبت در جدول اصلی 
            command_VideoMetri.Connection = connect_VideoMetri_Detail
            ' Repeats the same select-then-write steps against the database reached through
            ' connect_VideoMetri_Detail.
            command_VideoMetri.CommandText = "SELECT * FROM VideoMetri where L_ID_Video = ?"
            command_VideoMetri.Parameters.AddWithValue("@L_ID_Video", str_L_ID.ToString)
            adaptor_VideoMetri.SelectCommand = command_VideoMetri
            adaptor_VideoMetri.Fill(table_VideoMetri)
            command_VideoMetri.Parameters.Clear()
            If table_VideoMetri.Rows.Count > 0 Then
                command_VideoMetri.CommandText = "UPDATE VideoMetri SET " & _
                "grade=? WHERE L_ID_Video= ?"
                command_VideoMetri.Parameters.AddWithValue("@grade", TxtGrade.Text)
                command_VideoMetri.Parameters.AddWithValue("@L_ID_Video", Me.TxtFID.Text)

            Else
                command_VideoMetri.CommandText = "INSERT INTO VideoMetri " & _
                     "(tarikh,FID,Manhool1,Manhool2,NameFile,grade,L_ID_Video)" & _
                       "VALUES(?,?,?,?,'',?,?)"
                command_VideoMetri.Parameters.AddWithValue("@tarikh", Today_Date.ToString)
                command_VideoMetri.Parameters.AddWithValue("@FID", Table_JoinPoint_Manhool.Rows(0).Item("OBJECTID").ToString)
                command_VideoMetri.Parameters.AddWithValue("@Manhool1", TxtPMCode1.Text)
                command_VideoMetri.Parameters.AddWithValue("@Manhool2", TxtPMCode2.Text)
                command_VideoMetri.Parameters.AddWithValue("@grade", TxtGrade.Text)
                command_VideoMetri.Parameters.AddWithValue("@L_ID_Video", str_L_ID.ToString)

            End If
            connect_VideoMetri_Detail.Open()
            Try
                command_VideoMetri.ExecuteNonQuery()
            Finally
                connect_VideoMetri_Detail.Close()
                connect_VideoMetri_Detail.Dispose()
            End Try
            table_VideoMetri.Dispose()
            adaptor_VideoMetri.Dispose()
            command_VideoMetri.Dispose()
            connect_VideoMetri_Detail.Dispose()
            ' Reached only after both writes finish without an exception.
            MsgBox("رتبه لوله مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "رتبه لوله")
        Else
            ' No pipe links these two manhole codes, so nothing is written to either database.
            MsgBox("لوله با کد های منهول معرفی شده یافت نشد", MsgBoxStyle.Critical, "یافت نشد")
        End If
    End Sub
End Class
