''' <summary>
''' Lets the user pick a file, shows today's Persian-calendar date and, on confirmation, appends a
''' document row to the grid on FrmAmaliyateLooleSabt before closing. Load fills the date box
''' through Create_Date, and the browse button fills the path box. RadButton2 then reads the name,
''' path and date boxes, derives the extension from the path and adds all of them to the other
''' form's grid.
''' </summary>
Public Class FrmMostanadatLoole

    Dim objPersian As New System.Globalization.PersianCalendar
    Dim Today_Date As String
    Private Sub FrmMostanadatLoole_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Today_Date = Create_Date()
        TxtMostanad_Date.Text = Today_Date

    End Sub
    ''' <summary>
    ''' Pads month and day to two digits, so month 3 becomes "03", then joins the parts as
    ''' year/month/day. On an exception it shows the message and returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim year_d As String
            Dim month_d As String
            Dim day_d As String
            year_d = objPersian.GetYear(Now.Date)
            month_d = objPersian.GetMonth(Now.Date)
            If month_d.ToString.Length < 2 Then
                month_d = "0" & month_d
            Else
                month_d = month_d
            End If
            day_d = objPersian.GetDayOfMonth(Now.Date)
            If day_d.ToString.Length < 2 Then
                day_d = "0" & day_d
            Else
                day_d = day_d
            End If
            Return year_d + "/" + month_d + "/" + day_d

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub BtnEntekhabeKarmand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntekhabeKarmand.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TxtMostanad_Path.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
        Dim abc As String = TxtMostanad_Path.Text
        Dim dotplace As Integer = InStrRev(abc, ".")
        Dim av(3) As String

        av(0) = "text1"
        av(1) = "text2"

        av(2) = "text3"
        av(3) = "text2"

        Dim endofpath As String
        ' Only the last dot counts. If more than four characters follow it (a dot in a folder
        ' name only, or no dot at all), the last four characters are taken instead. E.g.
        ' "C:\v1.2\plan.pdf": last dot at 13, 16-13=3, so ".pdf".
        If Len(TxtMostanad_Path.Text) - dotplace > 4 Then
            dotplace = Len(TxtMostanad_Path.Text) - 3
        End If
        ' Keeps everything from the chosen dot onward. With the forced position it takes the last
        ' four characters.
        endofpath = Microsoft.VisualBasic.Right(TxtMostanad_Path.Text, Len(TxtMostanad_Path.Text) - dotplace + 1)


        ' The order of these cells must match the grid's column order, and the first cell is
        ' always "1".
        Dim sp() As String = {"1", TxtMostanad_Name.Text, TxtMostanad_Path.Text, TxtMostanad_Date.Text, endofpath}

        FrmAmaliyateLooleSabt.GridViewAmaliyateLoole_Mostanadat.Rows.Add(sp)
        Me.Close()
    End Sub
End Class
