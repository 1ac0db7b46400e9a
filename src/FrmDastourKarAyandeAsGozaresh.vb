Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Public Class FrmDastourKarAyandeAsGozaresh
    Dim ObjAcl As New ACL
    Dim Profile_ID As Integer = 1, Gajet_ID As Integer = 1
    ''' <summary>
    ''' Holds the earliest allowed date as a yyyymmdd integer for the check in RadButton1_Click.
    ''' Left at 0, any fully typed date passes.
    ''' </summary>
    Public Tarikh_Dastoor_Mojri As Integer = 0 'برای مقایسه و جلوگیری از انتخاب تاریخی که از تاریخ امروز عقپر و زودتر است
    Public Dastor_type As Enum_dastor_type = Enum_dastor_type.روزانه
    Private Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar

    Public Enum Enum_dastor_type As Int16
        روزانه = 1
        کلی = 2
    End Enum

    'بارگذاری فرم
    Private Sub FrmDastourKarAyandeAsGozaresh_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' ****************************************************************
        Get_Manategh()
        Get_Navahi()
        Get_Sherkat()
        Get_Personal()
        Tablet_list()
        DrpFaaliyat.SelectedIndex = 0
        Today_Date = Create_Date()
        Show_Faaliyat_List()
        ' *********************************************************************
    End Sub

    Private Sub Get_Manategh()
        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh(FrmBazres.Current_Personal_ID)
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"

        Dim Man_id As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = Man_id
    End Sub

    Private Sub Get_Navahi()
        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"

        DrpNavahi.SelectedIndex = 0
    End Sub

    Private Sub Get_Sherkat()
        Dim Objsherkat As New ClsSherkat_Tbl
        DrpSherkat.DataSource = Objsherkat.Fun_Sherkat_Tbl_Select_ALL(DrpNavahi.SelectedValue)
        DrpSherkat.DisplayMember = "Sherkat_Title"
        DrpSherkat.ValueMember = "Sherkat_ID"
        DrpSherkat.SelectedIndex = 0

    End Sub

    Private Sub Get_Personal()
        DrpPersonal.DataSource = ObjAcl.Get_Personal_list(DrpManategh.SelectedValue, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
        DrpPersonal.DisplayMember = "FnameLname"
        DrpPersonal.ValueMember = "Profile_ID"
        DrpPersonal.SelectedIndex = 0
    End Sub

    Private Sub Tablet_list()
        Dim Objdesk As New ClsGajet_Tbl
        DrpGajet.DataSource = Objdesk.Fun_Gajet_Tbl_Select_ALL
        DrpGajet.DisplayMember = "Gajet_Title"
        DrpGajet.ValueMember = "Gajet_ID"
        DrpGajet.SelectedIndex = 0
        Gajet_ID = DrpGajet.SelectedValue

    End Sub

    Private Sub DrpManategh_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        'تنظیم همگام سازی دراپ ناحیه با نام شرکت روی دراپ شرکت
        On Error Resume Next
        ' Setting DataSource before DisplayMember raises this event while items still show the row
        ' type name. Reloading is skipped in that state. On Error Resume Next hides any failure
        ' here, so a child list may stay as it was.
        If Me.DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Navahi()
        End If
    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        'تنظیم همگام سازی دراپ ناحیه با نام شرکت روی دراپ شرکت
        On Error Resume Next
        If Me.DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Sherkat()
        End If
    End Sub

    Private Sub DrpSherkat_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpSherkat.SelectedIndexChanged
        'تنظیم همگام سازی دراپ اسم پرسنل با نام شرکت روی دراپ شرکت
        On Error Resume Next
        If Me.DrpSherkat.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Personal()
        End If
    End Sub

    'ثبت دستور کار جاری آینده
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click

        ' Length 10 is the full ####/##/## layout with its slashes. Anything shorter is reported
        ' as a wrong date.
        If MaskedTextBox1.Text.Length = 10 Then
            ' The mask text is read as yyyymmdd by dropping the slashes, so "1402/05/09" becomes
            ' 14020509. It must be at least Tarikh_Dastoor_Mojri, or the date is rejected.
            If Val(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)) >= Tarikh_Dastoor_Mojri Then
                'Bayad mesle Dx_Active bashe va fagat yek vageei dar har zamaan ta....

                If (Dastor_type = Enum_dastor_type.روزانه) Then
                    'دستور کار مجری روزانه
                    FrmDaturKar_2.Mojri_Name = DrpManategh.Text & "/" & DrpNavahi.Text & "/" & DrpSherkat.Text & "/" & DrpPersonal.Text & "/" & DrpGajet.Text 'Be Konande mojri ezafe mishe.
                    FrmDaturKar_2.Profile_ID = DrpPersonal.SelectedValue 'profile_id ro agar az login grefti O K.....
                    ' Gajet_ID is the field set when the device list loads and again by the
                    ' device list handler whenever the selection changes.
                    FrmDaturKar_2.Gajet_ID = Gajet_ID
                ElseIf (Dastor_type = Enum_dastor_type.کلی) Then
                    'دستور کار مجری مدتدار
                    FrmDastourKarModatdar.Mojri_Name = DrpManategh.Text & "/" & DrpNavahi.Text & "/" & DrpSherkat.Text & "/" & DrpPersonal.Text & "/" & DrpGajet.Text 'Be Konande mojri ezafe mishe.
                    FrmDastourKarModatdar.Profile_ID = DrpPersonal.SelectedValue
                    FrmDastourKarModatdar.Gajet_ID = Gajet_ID
                    ' Only the long-term screen receives the chosen date text. The daily screen
                    ' gets the executor, profile and device only.
                    FrmDastourKarModatdar.TarikhDastour = MaskedTextBox1.Text

                    'pas az ejraye codehaye bala window_form ejra va bargozar shavad faal -active
                    Excel_File_Import.Mojri_Name = DrpManategh.Text & "/" & DrpNavahi.Text & "/" & DrpSherkat.Text & "/" & DrpPersonal.Text & "/" & DrpGajet.Text 'Be Konande mojri ezafe mishe.
                    Excel_File_Import.Profile_ID = DrpPersonal.SelectedValue 'profile_id ro agar az login grefti O K.....
                    Excel_File_Import.Gajet_ID = Gajet_ID
                End If


                ' OK is returned only after a valid date. On both error paths the dialog stays
                ' open with focus on the date box.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                MsgBox("تاریخ قبل از تاریخ روز نمی توان وارد نمود ", vbCritical, "اشکال")
                MaskedTextBox1.Focus()
                Exit Sub
            End If
        Else
            MsgBox("تاریخ اشتباه وارد شده است", vbCritical, "اشکال")
            MaskedTextBox1.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub RadDropDownList3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpPersonal.SelectedIndexChanged
        'تنظیم همگام سازی دراپ اسم پرسنل با نام شرکت روی دراپ شرکت
        On Error Resume Next
        If Me.DrpPersonal.SelectedItem.Text <> "System.Data.DataRowView" Then
            Profile_ID = DrpPersonal.SelectedValue
        End If
    End Sub

    Private Sub RadDropDownList4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpGajet.SelectedIndexChanged
        'تنظیم همگام سازی دراپ اسم پرسنل با نام شرکت روی دراپ شرکت
        On Error Resume Next
        If Me.DrpGajet.SelectedItem.Text <> "System.Data.DataRowView" Then
            Gajet_ID = DrpGajet.SelectedValue
        End If
    End Sub

    Public Function Create_Date() As String
        ' ****************************************************************
        'מחזירה את תאריך יום
        ' ****************************************************************
        Dim Year As String, Month As String, day As String
        Try
            Year = objPersian.GetYear(Now.Date) '5
            Month = objPersian.GetMonth(Now.Date) '2
            ' Month and day are padded to two digits so the result follows the ####/##/## mask.
            ' For example, 1402, 5 and 9 give "1402/05/09".
            If Month.ToString.Length < 2 Then
                Month = "0" & Month
            End If
            day = objPersian.GetDayOfMonth(Now.Date) '2
            If day.ToString.Length < 2 Then
                day = "0" & day
            End If
            Return Year & "/" & Month & "/" & day
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' ************************************************************************
    End Function

    Private Sub Show_Faaliyat_List()
        ' ****************************************************************
        ' نمایش قسمت ها
        ' ****************************************************************
        Dim Obj As New ClsFaaliyat_Tbl
        Dim dt As New DataTable
        Try
            DrpFaaliyat.DataSource = Obj.Fun_Faaliyat_Tbl_Select_ALL
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch exp As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
        ' *************************************************************************
    End Sub
End Class
