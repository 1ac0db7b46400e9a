' Handlers for the main inspection window, FrmBazres. On load it checks a machine activation
' value, then runs Fun_Login, which fills the global Current_ values and hands them to
' Sub_Set_Session for My_ACL and the status bar. Most ribbon and menu handlers first ask
' My_ACL.Allow_Me_to_do about the current profile and then open a window's default instance
' modally. They dispose it afterwards, so the next click builds a fresh instance. The
' special-order handler chains two windows: the first window's choices feed a Load handler
' attached to the second. The numbered Button handlers run text encryption, decryption and hashing
' on the form's own text boxes or on chosen files.
Imports System.IO
Imports MiveRa.Crypto
Imports System.Security.Cryptography
Imports System.Text
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Partial Public Class FrmBazres
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Crypto is used as shared state. Key, algorithm, encoding and Content are set on it,
    ''' DecryptString reports success as a Boolean, and on success the decrypted text is read back
    ''' from Content. No Handles clause wires this handler; in this file only Button7_Click calls
    ''' it.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)
        Dim keyText As String = String.Empty
        Crypto.Key = CStr(keyText = "YOUR_ENCRYPTION_KEY")

        Crypto.EncryptionAlgorithm = Crypto.Algorithm.RSA

        Crypto.Encoding = EncodingType.HEX
        ' ReadAllText throws if the file is missing. When this runs through Button7_Click, that
        ' exception ends the handler and its message is shown.
        Crypto.Content = My.Computer.FileSystem.ReadAllText("d:\Test.dll")
        Dim x As Boolean = Crypto.DecryptString
        If x = True Then
            MsgBox("date file content : " & Crypto.Content)
        Else
            ' On a failed decryption, the message of Crypto.CryptoException is shown in place of
            ' the content.
            MsgBox(Crypto.CryptoException.Message)
        End If

        ' Only Content is replaced for the second file. The algorithm and encoding set above still
        ' apply, so both files are decoded the same way.
        Crypto.Content = My.Computer.FileSystem.ReadAllText("d:\alfa.dll")
        x = Crypto.DecryptString
        If x = True Then
            MsgBox("state file content : " & Crypto.Content)
        Else
            MsgBox(Crypto.CryptoException.Message)
        End If
        Crypto.Clear()
    End Sub

    ''' <summary>
    ''' ShowDialog only hides a modal form when it closes. Dispose makes the next use of the
    ''' My.Forms default instance create a new window with fresh controls, and most handlers below
    ''' follow this pattern. This path opens FrmExport without a permission check.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        FrmExport.ShowDialog()
        FrmExport.Dispose()
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        Dim s As String = "F:\0_Vista Project\Vista 1394_05_27\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Bank"
        My.Computer.FileSystem.CopyFile(s & "\vista_db2.mdf", "d:\dd\vista_db2.mdf")


    End Sub

    Private Sub Button11_Click_1(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Try
            Dim s As String = ""
            Dim a As Integer
            For a = 0 To 20000
                s = s & "fgfgfg f ,"
            Next
            MsgBox("")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RadButtonElement30_Click(sender As Object, e As EventArgs) Handles RadButtonElement30.Click
        frmMapGrade.ShowDialog()
        frmMapGrade.Dispose()
    End Sub

    Private Sub RadButtonElement31_Click(sender As Object, e As EventArgs) Handles RadButtonElement31.Click
        ' With no Dispose here, the next click shows the same frmInputGrade instance with the
        ' values it held when it closed.
        frmInputGrade.ShowDialog()

    End Sub

    Private Sub RadButtonElement32_Click(sender As Object, e As EventArgs) Handles RadButtonElement32.Click
        FrmAdminAmaliyateLoole.ShowDialog()
        FrmAdminAmaliyateLoole.Dispose()
    End Sub

    Private Sub RadButtonElement33_Click(sender As Object, e As EventArgs) Handles RadButtonElement33.Click
        FrmAmaliyateLooleSabt.ShowDialog()
        FrmAmaliyateLooleSabt.Dispose()
    End Sub

    Private Sub InfoPipe_Click(sender As Object, e As EventArgs) Handles InfoPipe.Click
        FrmGozareshLoole.ShowDialog()
        FrmGozareshLoole.Dispose()
    End Sub


    Private Sub RadRibbonBar1_Click(sender As Object, e As EventArgs) Handles RadRibbonBar1.Click

    End Sub

    Private Sub RadButtonElement34_Click(sender As Object, e As EventArgs) Handles RadButtonElement34.Click
        FrmGozareshVaziyateLoole.ShowDialog()
        FrmGozareshVaziyateLoole.Dispose()
    End Sub

    Private Sub RadButtonElement35_Click(sender As Object, e As EventArgs) Handles RadButtonElement35.Click
        FrmPathFile.ShowDialog()
        FrmPathFile.Dispose()
    End Sub

    Private Sub RadButtonElement4_Click_1(sender As Object, e As EventArgs) Handles RadButtonElement4.Click
        ' Allow_Me_to_do is asked about a form and a command for the profile that Sub_Set_Session
        ' last gave My_ACL. On False the user sees the access message and the window never opens.
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminMantaghe.ShowDialog()
        FrmAdminMantaghe.Dispose()

    End Sub

    Private Sub RadButtonElement13_Click(sender As Object, e As EventArgs) Handles RadButtonElement13.Click

        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نواحی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminNahiye.ShowDialog()
        FrmAdminNahiye.Dispose()
    End Sub

    Private Sub RadButtonElement18_Click(sender As Object, e As EventArgs) Handles RadButtonElement18.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_پیمانکاران, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminSherkat.ShowDialog()
        FrmAdminSherkat.Dispose()
    End Sub

    Private Sub RadButtonElement36_Click(sender As Object, e As EventArgs) Handles RadButtonElement36.Click
        FrmGozareshParakandegiTarikh.ShowDialog()
        FrmGozareshParakandegiTarikh.Dispose()
    End Sub

    Private Sub RadButtonElement37_Click(sender As Object, e As EventArgs) Handles RadButtonElement37.Click
        FrmDastooratAnjamNashode.ShowDialog()
        FrmDastooratAnjamNashode.Dispose()
    End Sub

    Private Sub RadButtonElement17_Click(sender As Object, e As EventArgs) Handles RadButtonElement17.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.ساخت_فرم, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminCodeMane.ShowDialog()
        FrmAdminCodeMane.Dispose()
    End Sub

    Private Sub RadButtonElement39_Click(sender As Object, e As EventArgs) Handles RadButtonElement39.Click
        FrmGozareshCodeMane.ShowDialog()
        FrmGozareshCodeMane.Dispose()

    End Sub

    Private Sub RadButtonElement38_Click(sender As Object, e As EventArgs) Handles RadButtonElement38.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.دستور_کار, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmDastourKarModatdar.ShowDialog()
        FrmDastourKarModatdar.Dispose()
    End Sub

    Private Sub RadButtonElement40_Click(sender As Object, e As EventArgs) Handles RadButtonElement40.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.دستور_کار, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    Private Sub RadButtonElement41_Click(sender As Object, e As EventArgs) Handles RadButtonElement41.Click
        ' The same permission as RadButtonElement4 gates this window, so a user who may open one
        ' may open the other.
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If

        FrmAdminFlowMeter.ShowDialog()
        FrmAdminFlowMeter.Dispose()
    End Sub

    Private Sub RadButtonElement42_Click(sender As Object, e As EventArgs) Handles RadButtonElement42.Click
        FrmFlowMeter.ShowDialog()
        FrmFlowMeter.Dispose()
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the closing events of open forms.
    ''' </summary>
    Private Sub RadMenuItem5_Click(sender As Object, e As EventArgs) Handles RadMenuItem5.Click
        End
    End Sub

    Private Sub RadButtonElement43_Click(sender As Object, e As EventArgs) Handles RadButtonElement43.Click
        FrmAdminBoodje.ShowDialog()
        FrmAdminBoodje.Dispose()
    End Sub

    Private Sub RadButtonElement44_Click(sender As Object, e As EventArgs) Handles RadButtonElement44.Click
        FrmGozareshTaahod.ShowDialog()
        FrmGozareshTaahod.Dispose()
    End Sub

    Private Sub RadButtonElement45_Click(sender As Object, e As EventArgs) Handles RadButtonElement45.Click
        FrmTagNasb.ShowDialog()
        FrmTagNasb.Dispose()
    End Sub

    Private Sub RadButtonElement46_Click(sender As Object, e As EventArgs) Handles RadButtonElement46.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.یکسان_سازی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' This is the window Button10 opens, but here it needs the permission checked above.
        FrmExport.ShowDialog()
        FrmExport.Dispose()
    End Sub

    Private Sub RadButtonElement48_Click(sender As Object, e As EventArgs) Handles RadButtonElement48.Click
        FrmGozareshParakandegi_Zaman.ShowDialog()
        FrmGozareshParakandegi_Zaman.Dispose()
    End Sub

    Private Sub RadButtonElement47_Click(sender As Object, e As EventArgs) Handles RadButtonElement47.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' PMUpdate shares its permission check with RadButtonElement4 and RadButtonElement41.
        PMUpdate.ShowDialog()
        PMUpdate.Dispose()
    End Sub

    Private Sub RadButtonElement49_Click(sender As Object, e As EventArgs) Handles RadButtonElement49.Click
        FrmAdminTagDef.ShowDialog()
        FrmAdminTagDef.Dispose()
    End Sub

    Private Sub RadButtonElement50_Click(sender As Object, e As EventArgs) Handles RadButtonElement50.Click
        ReportGozareshTarikh.ShowDialog()
        ReportGozareshTarikh.Dispose()

    End Sub

    Private Sub RadButtonElement51_Click(sender As Object, e As EventArgs) Handles RadButtonElement51.Click
        ReportDastourKar.ShowDialog()
        ReportDastourKar.Dispose()
    End Sub

    Private Sub RadButtonElement52_Click(sender As Object, e As EventArgs) Handles RadButtonElement52.Click
        GozareshAkhrinVaziyat.ShowDialog()
        GozareshAkhrinVaziyat.Dispose()
    End Sub

    Private Sub RadButtonElement53_Click(sender As Object, e As EventArgs) Handles RadButtonElement53.Click
        GozareshEmtiyaz.ShowDialog()
        GozareshEmtiyaz.Dispose()
    End Sub

    Private Sub RadButtonElement54_Click(sender As Object, e As EventArgs) Handles RadButtonElement54.Click
        GozareshAmari.ShowDialog()
        GozareshAmari.Dispose()
    End Sub
    ''' <summary>
    ''' The start: the activation check, then the login and the user's region and zone.
    ''' </summary>
    Private Sub FrmBazres_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ClassActivation As New cActivation
        ' The machine code is the trimmed processor id followed by the first 8 characters of the
        ' trimmed install date. WMI returns that date as a CIM datetime string, so those
        ' characters are its yyyymmdd part.
        Dim Machine_Code As String = ClassActivation.GetStuff("Win32_Processor", "ProcessorId").Trim + Strings.Left(ClassActivation.GetStuff("Win32_OperatingSystem", "InstallDate").Trim, 8)
        Dim setting As New Settings
        ' The MD5 of the machine code must equal the activation value stored in settings. Only
        ' this matching branch sets Is_software_Active.
        If cActivation.StringToMD5(Machine_Code) <> setting.StrActive Then
            ' Closing the activation window with anything but OK ends the process before any login
            ' is asked.
            If frmActive.ShowDialog() <> DialogResult.OK Then End
        Else
            Is_software_Active = True
        End If
        ' A cancelled or failed login ends the application, so the main window is never used
        ' without a session.
        If Fun_Login() = False Then End
    End Sub

    ''' <summary>
    ''' Login, then the region and zone of the user (FrmSwitch when he has several profiles).
    ''' </summary>
    Public Function Fun_Login() As Boolean
        ' A login window shown again (lock screen) starts without the answer of its last showing.
        FrmLogin.DialogResult = DialogResult.None
        ' Any result other than OK, such as closing the login window, returns False; callers then
        ' end the process.
        If FrmLogin.ShowDialog() <> DialogResult.OK Then Return False
        ' In the multi-profile branch the Current_ values are not set here. Sub_Set_Session then
        ' uses whatever they hold after FrmSwitch closes with OK.
        If Has_Multi_Navahi Then
            If FrmSwitch.ShowDialog() <> DialogResult.OK Then Return False
        Else
            ' Only the first row of each lookup is used. Each table must have at least one row,
            ' because Rows(0) on an empty table throws. The profile is found by the person, the
            ' first region of Get_Current_Manategh, and the zone and company of the first profile
            ' row.
            Dim t1 As DataTable = My_ACL.get_personal_Profile_info_filterby_personla_id(Current_Personal_ID)
            t1 = My_ACL.Get_Profile_id_by_filter(Current_Personal_ID, My_ACL.Get_Current_Manategh(Current_Personal_ID).Rows(0).Item("Mantaghe_ID"), t1.Rows(0).Item("Nahiye_ID"), t1.Rows(0).Item("Sherkat_ID"))
            ' ToString turns a DBNull cell into an empty string, so a missing title shows as blank
            ' in the status bar instead of failing.
            Current_Manategh_ID = t1.Rows(0).Item("Mantaghe_ID").ToString()
            Current_Manategh_title = t1.Rows(0).Item("Mantaghe_Title").ToString()
            Current_Navahi_ID = t1.Rows(0).Item("Nahiye_ID").ToString()
            Current_Navahi_title = t1.Rows(0).Item("Nahiye_Title").ToString()
            Current_Sherkat_ID = t1.Rows(0).Item("Sherkat_ID").ToString()
            Current_Sherkat_title = t1.Rows(0).Item("Sherkat_Title").ToString()
            Current_Profile_ID = t1.Rows(0).Item("Profile_ID").ToString()
        End If
        ' Both branches end here, so My_ACL and the status bar always match the values chosen by
        ' this login.
        Sub_Set_Session()
        Return True
    End Function

    ''' <summary>
    ''' Access checks ask about the current profile; the status bar shows the user, region and zone.
    ''' </summary>
    Public Sub Sub_Set_Session()
        ' Permission checks made after this point use these values. The company id is only shown
        ' in the label and is not given to My_ACL.
        My_ACL.Currnent_Personal_ID = Current_Personal_ID
        My_ACL.Currnent_Profile_ID = Current_Profile_ID
        My_ACL.Currnent_Mantaghe_ID = Current_Manategh_ID
        My_ACL.Currnent_Nahiye_ID = Current_Navahi_ID
        ' The user name comes from the login window's text box, which keeps its text because
        ' FrmLogin is hidden and not disposed after ShowDialog.
        RadLabelElement2.Text = "کاربر : " & FrmLogin.TxtUserName.Text & "    منطقه : " & Current_Manategh_title & "    ناحیه : " & Current_Navahi_title & "    شرکت : " & Current_Sherkat_title
    End Sub

    Private Sub RadMenuItem3_Click(sender As Object, e As EventArgs) Handles RadMenuItem3.Click
        ' As in Fun_Login, the switch window is reset first. If the user cancels, the session
        ' stays as it was.
        FrmSwitch.DialogResult = DialogResult.None
        If FrmSwitch.ShowDialog() = DialogResult.OK Then Sub_Set_Session()
    End Sub

    Private Sub RadMenuItem4_Click(sender As Object, e As EventArgs) Handles RadMenuItem4.Click
        ' Logging in again runs the whole login and profile choice; cancelling it ends the
        ' application.
        If Fun_Login() = False Then End
    End Sub
    Private Sub RadButtonElement1_Click(sender As Object, e As EventArgs) Handles RadButtonElement1.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.ساخت_فرم, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminAddFeild.ShowDialog()
        FrmAdminAddFeild.Dispose()
    End Sub

    Private Sub RadButtonElement22_Click(sender As Object, e As EventArgs) Handles RadButtonElement22.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminFaaliyat.ShowDialog()
        FrmAdminFaaliyat.Dispose()
    End Sub

    Private Sub RadButtonElement19_Click(sender As Object, e As EventArgs) Handles RadButtonElement19.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_کارمندان, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmPersonal.ShowDialog()
        FrmPersonal.Dispose()
    End Sub

    Private Sub RadButtonElement28_Click(sender As Object, e As EventArgs) Handles RadButtonElement28.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نقش_و_دسترسی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdminRole.ShowDialog()
        FrmAdminRole.Dispose()
    End Sub

    Private Sub RadButtonElement5_Click(sender As Object, e As EventArgs) Handles RadButtonElement5.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.کار_امروز, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmDaturKar_2.ShowDialog()
        FrmDaturKar_2.Dispose()
    End Sub

    Private Sub RadButtonElement14_Click(sender As Object, e As EventArgs) Handles RadButtonElement14.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.دستور_کار, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmDasturKar_Koli.ShowDialog()
        FrmDasturKar_Koli.Dispose()
    End Sub

    Private Sub RadButtonElement15_Click(sender As Object, e As EventArgs) Handles RadButtonElement15.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.دستور_ویژه, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' The special order window picks the executor, tablet, day (today or later) and activity of
        ' an order; the future-order window then issues it for that choice.
        Dim Today_Date As String = FrmDastourKarAyandeAsGozaresh.Create_Date()
        FrmDastourKarAyandeAsGozaresh.Dastor_type = FrmDastourKarAyandeAsGozaresh.Enum_dastor_type.کلی
        ' The date string is cut by position, taking characters 1 to 4, 6 to 7 and 9 to 10, so
        ' separators must sit at positions 5 and 8. For example, "1234/56/78" becomes "12345678",
        ' and Val makes it the number 12345678.
        FrmDastourKarAyandeAsGozaresh.Tarikh_Dastoor_Mojri = Val(Strings.Left(Today_Date, 4) & Strings.Right(Strings.Left(Today_Date, 7), 2) & Strings.Right(Today_Date, 2))
        FrmDastourKarAyandeAsGozaresh.MaskedTextBox1.Text = Today_Date
        ' Only an OK from the special order window leads on to the future-order window. Its
        ' selections must still be alive when that window loads.
        If FrmDastourKarAyandeAsGozaresh.ShowDialog() = DialogResult.OK Then
            ' The handler is attached to the current default instance only. The Dispose below
            ' discards it with that instance, so RadButtonElement38 later opens the window without
            ' it.
            AddHandler FrmDastourKarModatdar.Load, AddressOf Dastour_Vizhe_Load
            FrmDastourKarModatdar.ShowDialog()
            FrmDastourKarModatdar.Dispose()
        End If
        ' This Dispose must come after the second dialog. Dastour_Vizhe_Load reads DrpFaaliyat
        ' from this window, and after Dispose a new, empty default instance would be read instead.
        FrmDastourKarAyandeAsGozaresh.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after the future-order window's own Load: it takes the executor and activity of the
    ''' special order as its executor picker would.
    ''' </summary>
    Private Sub Dastour_Vizhe_Load(sender As Object, e As EventArgs)
        ' Mojri_Name is a member of the future-order window itself; its text box is filled from it
        ' here.
        FrmDastourKarModatdar.RadTextBox1.Text = FrmDastourKarModatdar.Mojri_Name
        FrmDastourKarModatdar.BtnAdd_DastureAmal.Enabled = True
        FrmDastourKarModatdar.TxtPMcode.Enabled = True
        FrmDastourKarModatdar.DrpFaaliyat.Enabled = True
        ' The activity chosen in the special order window becomes the selected activity here.
        FrmDastourKarModatdar.DrpFaaliyat.SelectedValue = FrmDastourKarAyandeAsGozaresh.DrpFaaliyat.SelectedValue
        ' Select_My_Work is called last, after the controls are enabled and the activity is set.
        FrmDastourKarModatdar.Select_My_Work()
    End Sub

    Private Sub RadButtonElement6_Click(sender As Object, e As EventArgs) Handles RadButtonElement6.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مشاهده_دستورات, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmAdmin_Dastur.ShowDialog()
        FrmAdmin_Dastur.Dispose()
    End Sub

    Private Sub RadButtonElement9_Click(sender As Object, e As EventArgs) Handles RadButtonElement9.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.بررسی_صورت_وضعیت, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmBarrsi_Sourt_Vaziyat.ShowDialog()
        FrmBarrsi_Sourt_Vaziyat.Dispose()
    End Sub

    Private Sub RadButtonElement10_Click(sender As Object, e As EventArgs) Handles RadButtonElement10.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.کنترل_میدانی_صورت_وضعیت, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' The field check starts from the executed orders: FrmAdmin_Dastur in inspector mode hands
        ' the chosen row's order to FrmAdminKontrolMeydani_info.
        FrmAdmin_Dastur.User = FrmAdmin_Dastur.Enum_user.بازرس
        FrmAdmin_Dastur.ShowDialog()
        ' Disposing drops the inspector mode with the instance, so RadButtonElement6 later gets a
        ' new instance that has not had this mode set.
        FrmAdmin_Dastur.Dispose()
    End Sub

    Private Sub RadButtonElement8_Click(sender As Object, e As EventArgs) Handles RadButtonElement8.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مجری, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmMojri.ShowDialog()
        FrmMojri.Dispose()
    End Sub

    Private Sub RadButtonElement2_Click(sender As Object, e As EventArgs) Handles RadButtonElement2.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تاریخچه_منهول, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub

    Private Sub RadButtonElement3_Click(sender As Object, e As EventArgs) Handles RadButtonElement3.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.گزارش_عملیات, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmGozaresh_2.ShowDialog()
        FrmGozaresh_2.Dispose()
    End Sub

    Private Sub RadButtonElement7_Click(sender As Object, e As EventArgs) Handles RadButtonElement7.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نقشه_پراکندگی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmPrakandedi_bazres.ShowDialog()
        FrmPrakandedi_bazres.Dispose()
    End Sub

    Private Sub RadButtonElement23_Click(sender As Object, e As EventArgs) Handles RadButtonElement23.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.بارگزاری_فایل_اکسل, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        Excel_File_Import.ShowDialog()
        Excel_File_Import.Dispose()
    End Sub

    Private Sub RadButtonElement27_Click(sender As Object, e As EventArgs) Handles RadButtonElement27.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.یکسان_سازی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmSync.ShowDialog()
        FrmSync.Dispose()
    End Sub

    Private Sub RadButtonElement24_Click(sender As Object, e As EventArgs) Handles RadButtonElement24.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تنظیمات_جی_پی_اس, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        ' The page is chosen before ShowDialog so the shared settings window opens on that tab.
        ' The three settings buttons each check their own permission and choose page 1, 3 or 2.
        FrmGps_Config.RadPageView1.SelectedPage = FrmGps_Config.RadPageViewPage1
        FrmGps_Config.ShowDialog()
        FrmGps_Config.Dispose()
    End Sub

    Private Sub RadButtonElement25_Click(sender As Object, e As EventArgs) Handles RadButtonElement25.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تنظیمات_اراف_ای_دی, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmGps_Config.RadPageView1.SelectedPage = FrmGps_Config.RadPageViewPage3
        FrmGps_Config.ShowDialog()
        FrmGps_Config.Dispose()
    End Sub

    Private Sub RadButtonElement26_Click(sender As Object, e As EventArgs) Handles RadButtonElement26.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تنظیمات_دوربین, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmGps_Config.RadPageView1.SelectedPage = FrmGps_Config.RadPageViewPage2
        FrmGps_Config.ShowDialog()
        FrmGps_Config.Dispose()
    End Sub

    Private Sub RadMenuItem1_Click(sender As Object, e As EventArgs) Handles RadMenuItem1.Click
        ' The change-password window gets the logged-in person's id and the user name still held
        ' by the login window.
        FrmAdminChangePass.This_Personal_ID = Current_Personal_ID
        FrmAdminChangePass.Username = FrmLogin.TxtUserName.Text
        FrmAdminChangePass.ShowDialog()
        FrmAdminChangePass.Dispose()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A new RSACryptoServiceProvider creates its own key pair, and that pair is released at
        ' End Using. False selects PKCS#1 v1.5 padding, which limits the input to the key size in
        ' bytes minus 11. With the default 1024-bit key that is 117 UTF-8 bytes, and longer text
        ' throws.
        Using rsa As New RSACryptoServiceProvider
            ' BitConverter gives pairs such as "0A-FF", and removing the dashes leaves "0AFF", two
            ' hex characters per byte. A 1024-bit key gives 128 bytes, which is 256 characters.
            Result.Text = BitConverter.ToString(rsa.Encrypt(System.Text.Encoding.UTF8.GetBytes(TextBox1.Text), False)).Replace("-", "")
        End Using
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The hex text in Result is decrypted with the same RSA and HEX settings as Button9_Click.
        ' On success it is replaced by the plain text.
        Crypto.EncryptionAlgorithm = Crypto.Algorithm.RSA
        Crypto.Encoding = EncodingType.HEX
        Crypto.Content = Result.Text
        If Crypto.DecryptString = True Then
            Result.Text = Crypto.Content
        Else
            MsgBox(Crypto.CryptoException.Message)
        End If
        Crypto.Clear()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Result.Text = ClsHash.HashString(TextBox1.Text)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim endecrypter As New Aes256Base64Encrypter
        ' The whole file is read as text and encrypted with the password in Txt1. The result is
        ' written beside it with ".enc" added, so "a.txt" gives "a.txt.enc", and an existing file
        ' of that name is overwritten.
        File.WriteAllText(dlg.FileName & ".enc", endecrypter.Encrypt(File.ReadAllText(dlg.FileName), Txt1.Text))
        MsgBox(dlg.FileName & ".enc")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Unlike Button4_Click, this encryptor takes file paths instead of text. It writes to the
        ' same ".enc" name, so running both on one file keeps only the later output.
        Dim encryptor As New EncryptDecrypt.MyEncryptor(Txt1.Text)
        encryptor.Encrypt(dlg.FileName, dlg.FileName & ".enc")
        MsgBox(dlg.FileName & ".enc")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        FrmAdminRegister.ShowDialog()
        FrmAdminRegister.Dispose()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            ' Exceptions from Button9_Click, such as a missing input file, are caught here and
            ' shown as a message instead of escaping the handler.
            Button9_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        FrmCreateRegister.ShowDialog()
        FrmCreateRegister.Dispose()
    End Sub

    Private Sub PicRegister_Click(sender As Object, e As EventArgs) Handles PicRegister.Click
        ' The picture opens the same registration window as Button6_Click, without a permission
        ' check.
        FrmAdminRegister.ShowDialog()
        FrmAdminRegister.Dispose()
    End Sub
End Class
