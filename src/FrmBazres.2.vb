Imports System.IO
Imports MiveRa.Crypto
Imports System.Security.Cryptography
Imports System.Text
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Partial Public Class FrmBazres
    Inherits Telerik.WinControls.UI.RadForm

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)
        Dim keyText As String = String.Empty
        Crypto.Key = CStr(keyText = "YOUR_ENCRYPTION_KEY")

        ' The key, algorithm and encoding are set once, and only Content is reassigned below, so
        ' the second file is decrypted with the same settings as the first.
        Crypto.EncryptionAlgorithm = Crypto.Algorithm.RSA

        Crypto.Encoding = EncodingType.HEX
        ' ReadAllText throws if the file is missing. There is no Try block here, so that exception
        ' leaves the handler, and Clear at the end is skipped.
        Crypto.Content = My.Computer.FileSystem.ReadAllText("d:\Test.dll")
        Dim x As Boolean = Crypto.DecryptString
        If x = True Then
            MsgBox("date file content : " & Crypto.Content)
        Else
            MsgBox(Crypto.CryptoException.Message)
        End If

        Crypto.Content = My.Computer.FileSystem.ReadAllText("d:\alfa.dll")
        x = Crypto.DecryptString
        If x = True Then
            MsgBox("state file content : " & Crypto.Content)
        Else
            MsgBox(Crypto.CryptoException.Message)
        End If
        ' This is reached only when both reads succeed, whether or not either decryption returned
        ' True.
        Crypto.Clear()
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        ' Each form here is the project's default instance. Disposing it after the modal dialog
        ' closes makes the next reference create a fresh form, so every opening starts from a
        ' newly loaded state.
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
            ' The loop runs 20001 times, adding a 10-character chunk each pass, so the string ends
            ' at 200,010 characters. Each concatenation allocates a new string.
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
        ' This form is not disposed after closing, so the same instance is shown again next time
        ' and keeps whatever its controls and fields held.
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
        ' The check runs before the form is touched. On denial the handler shows the message and
        ' returns, so a form the user may not view is never created.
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
        ' This uses the same entry as RadButtonElement38, so both work-order windows are allowed
        ' or denied together.
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.دستور_کار, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    Private Sub RadButtonElement41_Click(sender As Object, e As EventArgs) Handles RadButtonElement41.Click
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.مشاهده) = False Then
            ' This uses the same form entry and command as the button that opens FrmAdminMantaghe,
            ' so changing that right in the access list also changes access to flow-meter
            ' administration.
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
    ''' End stops the process at once. Open forms get no FormClosing or FormClosed events, and
    ''' pending Finally blocks do not run, so nothing is saved on this path.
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
        FrmExport.ShowDialog()
        FrmExport.Dispose()
    End Sub

    Private Sub RadButtonElement48_Click(sender As Object, e As EventArgs) Handles RadButtonElement48.Click
        FrmGozareshParakandegi_Zaman.ShowDialog()
        FrmGozareshParakandegi_Zaman.Dispose()
    End Sub

    Private Sub RadButtonElement47_Click(sender As Object, e As EventArgs) Handles RadButtonElement47.Click
        ' This shares that same entry as well, so one right controls all three buttons.
        If My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.مشاهده) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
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

    Private Sub RadButtonElement53_Click(sender As Object, e As EventArgs)
        GozareshEmtiyaz.ShowDialog()
        GozareshEmtiyaz.Dispose()
    End Sub

    Private Sub RadButtonElement54_Click(sender As Object, e As EventArgs)
        GozareshAmari.ShowDialog()
        GozareshAmari.Dispose()
    End Sub
End Class
