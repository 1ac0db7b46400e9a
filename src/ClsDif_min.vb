' Works with the Persian calendar. Create_Date formats today as a zero-padded "yyyy/MM/dd" Persian
' string. The two Tafazol functions parse a Persian date in that layout plus an "HH:mm" time and
' measure the minutes from that moment to now. Persianl_now_dateTime rebuilds the current moment
' from Create_Date and the clock. Every conversion goes through PersianCalendar.ToDateTime, which
' yields an ordinary DateTime, so differences are taken between normal DateTime values.
Imports System.Globalization
Imports System.Data.SqlClient

Public Class ClsDif_min

    ''' <summary>
    ''' Returns the elapsed time as "hours:minutes", built from a TimeSpan. Whole days are dropped
    ''' and neither part is padded, so 1565 minutes (1 day, 2 h, 5 min) gives "2:5". A start time in
    ''' the future gives negative parts, such as "-1:-30".
    ''' </summary>
    Public Shared Function Tafazol_koli(ByVal First_Date As String, ByVal First_Time As String) As String
        Dim p As New System.Globalization.PersianCalendar()
        Dim D As Integer
        Dim M As Integer
        Dim Y As Integer
        Dim H As Integer
        Dim Mi As Integer
        Dim TempDate As DateTime
        Dim Tempdate2 As DateTime
        Dim Total_Date As String
        Dim TempTime_Total As Long
        ' Reads by fixed offsets: date characters 0-3 are the year, 5-6 the month and 8-9 the day,
        ' so any single separator works. For the time, characters 0-1 are the hour and everything
        ' from position 3 on is the minutes. The implicit string-to-Integer conversion throws on
        ' non-digits.
        Y = First_Date.Substring(0, 4)
        M = First_Date.Substring(5, 2)
        D = First_Date.Substring(8, 2)
        H = First_Time.Substring(0, 2)
        Mi = First_Time.Substring(3)
        TempDate = p.ToDateTime(Y, M, D, H, Mi, 0, 0)
        ' Takes the current moment to the minute, converts it to Persian parts and back, so both
        ' DateTimes are compared at minute precision.
        Tempdate2 = p.ToDateTime(p.GetYear(Now.Date), p.GetMonth(Now.Date), p.GetDayOfMonth(Now.Date), Now.Hour, Now.Minute, 0, 0)
        TempTime_Total = (DateDiff(DateInterval.Minute, TempDate, Tempdate2))
        Dim s As New TimeSpan(0, CInt(TempTime_Total), 0)
        Total_Date = String.Format("{0}:{1}", s.Hours, s.Minutes)
        Return Total_Date
    End Function
    ''' <summary>
    ''' Parses the same way as Tafazol_koli but returns the raw minute count as a string, for
    ''' example "1565" where Tafazol_koli gives "2:5".
    ''' </summary>
    Public Shared Function Tafazol_be_Daghighe(ByVal First_Date As String, ByVal First_Time As String) As String
        Dim p As New System.Globalization.PersianCalendar()
        Dim D As Integer
        Dim M As Integer
        Dim Y As Integer
        Dim H As Integer
        Dim Mi As Integer
        Dim TempDate As DateTime
        Dim Tempdate2 As DateTime
        Dim TempTime_Total As Long
        Dim Final_Total As String
        Y = First_Date.Substring(0, 4)
        M = First_Date.Substring(5, 2)
        D = First_Date.Substring(8, 2)
        H = First_Time.Substring(0, 2)
        Mi = First_Time.Substring(3)
        TempDate = p.ToDateTime(Y, M, D, H, Mi, 0, 0)
        Tempdate2 = p.ToDateTime(p.GetYear(Now.Date), p.GetMonth(Now.Date), p.GetDayOfMonth(Now.Date), Now.Hour, Now.Minute, 0, 0)
        Final_Total = DateDiff(DateInterval.Minute, TempDate, Tempdate2)
        Return Final_Total

    End Function
    Public Shared Function Persianl_now_dateTime() As DateTime
        Dim p As New System.Globalization.PersianCalendar()
        Dim D As Integer
        Dim M As Integer
        Dim Y As Integer
        Dim H As Integer
        Dim Mi As Integer
        Dim B_D As String
        Dim C_T As String
        Dim Date_Format As String
        Dim TempDate As DateTime
        ' The Persian date parts come from Create_Date, whose output must keep the "yyyy/MM/dd"
        ' layout for these offsets to hold.
        B_D = Create_Date()
        Y = B_D.Substring(0, 4)
        M = B_D.Substring(5, 2)
        D = B_D.Substring(8, 2)
        Date_Format = "HH:mm"
        C_T = Now.ToString(Date_Format)
        H = C_T.Substring(0, 2)
        Mi = C_T.Substring(3)
        TempDate = p.ToDateTime(Y, M, D, H, Mi, 0, 0)
        Return TempDate
    End Function
    ''' <summary>
    ''' Pads a month or day below 10 with a leading zero, so month 7 and day 3 become "07" and "03".
    ''' On an exception it shows a message box and returns Nothing.
    ''' </summary>
    Public Shared Function Create_Date() As String
        Dim p As New System.Globalization.PersianCalendar()
        Dim Date_Year As String
        Dim Date_Month As String
        Dim Dat_day As String
        Dim FinalDate As String
        Dim C_M As String
        Dim C_D As String
        Try
            Date_Year = p.GetYear(Now.Date)
            Date_Month = p.GetMonth(Now.Date)
            If Date_Month.ToString.Length < 2 Then
                C_M = "0" & Date_Month
            Else
                C_M = Date_Month
            End If
            Dat_day = p.GetDayOfMonth(Now.Date)
            If Dat_day.ToString.Length < 2 Then
                C_D = "0" & Dat_day
            Else
                C_D = Dat_day
            End If
            FinalDate = Date_Year & "/" & C_M & "/" & C_D
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return FinalDate
    End Function
End Class
