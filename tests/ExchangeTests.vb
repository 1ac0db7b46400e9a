Imports System.IO
Imports System.Drawing
Imports System.IO.Compression

''' <summary>
''' The data exchange jobs: the encrypted packages of FrmExport, FrmAdminExportDastour and
''' FrmAdminExport_Ejra, the Excel imports (Excel_File_Import, PMUpdate, FrmMostanadatelooleExcel),
''' the pipe document window and FrmSync. Their Jet steps (Access .mdb, Excel .xls) do not run on
''' Mono: a test runs its job up to that step, stands in for the sheet a Jet read would give, and
''' checks what the job did before and after it.
''' </summary>
Public Class ExchangeTests
    Implements IClassFixture(Of Database), IDisposable

    Private ReadOnly db As Database
    Private ReadOnly Start As String = Application.StartupPath
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "mivera-exchange-" & Guid.NewGuid().ToString("N"))

    Public Sub New(db As Database)
        Me.db = db
        Directory.CreateDirectory(Path.Combine(Work, "PathFile", "Files"))
        Directory.CreateDirectory(Path.Combine(Work, "PathFile", "MostanadatLoole"))
        SaveSetting("Vista_proj_1", "MySettings", "PathFile", Path.Combine(Work, "PathFile"))
        For Each d In {"File_Send_Server", "temp_export_import"}
            If Directory.Exists(Path.Combine(Start, d)) Then Directory.Delete(Path.Combine(Start, d), True)
        Next
    End Sub

    ''' <summary>
    ''' The main window's ACL keeps the connection string of the database it was made with, so each
    ''' test logs in on a fresh main window and drops it afterwards.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() MiveRa.My.MyProject.Forms.FrmBazres = Nothing)
        For Each d In {"File_Send_Server", "temp_export_import"}
            If Directory.Exists(Path.Combine(Start, d)) Then Directory.Delete(Path.Combine(Start, d), True)
        Next
        Directory.Delete(Work, True)
    End Sub

    Private Shared Sub Login()
        MiveRa.My.MyProject.Forms.FrmBazres = Nothing
        Ui.Reset()
        Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                            f.TxtUserName.Text = "admin"
                                            f.TxtPassword.Text = "admin"
                                            f.BtnLogin.PerformClick()
                                        End Sub)
        Assert.True(MiveRa.My.MyProject.Forms.FrmBazres.Fun_Login())
    End Sub

    ''' <summary>
    ''' Answers the next open-file or folder dialog (Mono's own window for them) with OK; the
    ''' dialog keeps the FileName or SelectedPath the test gave it, as if the user had picked it.
    ''' </summary>
    Private Shared Sub AnswerFileDialog()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Visible AndAlso f.GetType().FullName.StartsWith("System.Windows.Forms.") AndAlso f.GetType().Name <> "MessageBoxForm" Then
                                       t.Stop()
                                       t.Dispose()
                                       ' The open-file window takes its name from its Open button, as a user
                                       ' would press it; the folder window keeps SelectedPath on OK.
                                       Dim open = f.Controls.OfType(Of Button)().FirstOrDefault(Function(k) k.Text = "Open")
                                       If open IsNot Nothing Then
                                           open.PerformClick()
                                           Exit For
                                       End If
                                       f.DialogResult = DialogResult.OK
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' An executed order's package as the tablet (FrmSampashi_Shostesho) or FrmAdminExport_Ejra
    ''' leaves it in File_Send_Server: export\Bank\exportvista.mdb and export\File\*.jpg, zipped and
    ''' encrypted with the key FrmExport reads it with.
    ''' </summary>
    Private Function Make_Order_Package(photo As Byte(), photoId As Guid) As String
        Dim export = Path.Combine(Work, "order", "export")
        Directory.CreateDirectory(Path.Combine(export, "Bank"))
        Directory.CreateDirectory(Path.Combine(export, "File"))
        File.WriteAllBytes(Path.Combine(export, "Bank", "exportvista.mdb"), {1, 2, 3})
        File.WriteAllBytes(Path.Combine(export, "File", photoId.ToString & ".jpg"), photo)
        Dim zip = Path.Combine(Work, "order", "vista.zip")
        ZipFile.CreateFromDirectory(export, zip)
        Directory.CreateDirectory(Path.Combine(Start, "File_Send_Server"))
        Dim package = Path.Combine(Start, "File_Send_Server", "140401011200 " & Guid.NewGuid().ToString & "vista.ExServer")
        Call New EncryptDecrypt.MyEncryptor("YOUR_ENCRYPTION_PASSWORD").Encrypt(zip, package)
        Return package
    End Function

    Private Shared Function Today_Persian() As String
        Dim pc As New Globalization.PersianCalendar
        Return String.Format("{0}/{1:00}/{2:00}", pc.GetYear(Now), pc.GetMonth(Now), pc.GetDayOfMonth(Now))
    End Function

    <Fact>
    Public Sub Tablet_export_package_is_loaded_back_on_the_server_up_to_its_Jet_step()
        Dim photo(2047) As Byte
        Call New Random(12).NextBytes(photo)
        Dim photoId = Guid.NewGuid()
        Make_Order_Package(photo, photoId)
        Dim target = Path.Combine(Work, "usb")
        Directory.CreateDirectory(target)
        Ui.Run(Sub()
                   Login()
                   Dim f = MiveRa.My.MyProject.Forms.FrmExport
                   f.Show()
                   Try
                       ' BtnExport: File_Send_Server zipped and encrypted into the chosen folder.
                       f.FolderBrowserDialog1.SelectedPath = target
                       AnswerFileDialog()
                       f.BtnExport.PerformClick()
                       Assert.Contains("خروجی سازی اطلاعات با موفقیت انجام شد", Ui.Messages)
                       Dim made = Directory.GetFiles(target)
                       Assert.Single(made)
                       Assert.Equal("vista" & f.Create_Date_Export() & ".Export", Path.GetFileName(made(0)))
                       Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(Start, "File_Send_Server")))

                       ' BtnImport: the package decrypted and unzipped, each order in it decrypted
                       ' and unzipped, its photos copied to <PathFile>\Files; then the Jet read of
                       ' its exportvista.mdb, which Mono lacks.
                       Ui.Messages.Clear()
                       f.OpenFileDialog1.FileName = made(0)
                       AnswerFileDialog()
                       f.BtnImport.PerformClick()
                       Assert.Equal(photo, File.ReadAllBytes(Path.Combine(Work, "PathFile", "Files", photoId.ToString & ".jpg")))
                       Assert.Equal({"بروز مشکل هنگام بارگیری اطلاعات"}, Ui.Messages)
                   Finally
                       f.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Tablet_order_package_is_unpacked_on_the_tablet_up_to_its_Jet_step()
        ' The package FrmAdminExportDastour writes: exportvista.mdb at the root of the zip.
        Dim folder = Path.Combine(Work, "Export_tablet")
        Directory.CreateDirectory(folder)
        Dim mdb(511) As Byte
        Call New Random(5).NextBytes(mdb)
        File.WriteAllBytes(Path.Combine(folder, "exportvista.mdb"), mdb)
        ZipFile.CreateFromDirectory(folder, Path.Combine(Work, "vista.zip"))
        Dim package = Path.Combine(Work, "vistaDastourEblagh1404_01_01.Export")
        Call New EncryptDecrypt.MyEncryptor("YOUR_ENCRYPTION_PASSWORD").Encrypt(Path.Combine(Work, "vista.zip"), package)
        Ui.Run(Sub()
                   Login()
                   Dim f = MiveRa.My.MyProject.Forms.FrmExport
                   f.Show()
                   Try
                       f.OpenFileDialog1.FileName = package
                       AnswerFileDialog()
                       f.RadButton1.PerformClick()
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal({"بروز مشکل هنگام بارگیری اطلاعات"}, Ui.Messages)
        Assert.Equal(mdb, File.ReadAllBytes(Path.Combine(Start, "temp_export_import", "import", "tablet", "exportvista.mdb")))
        Assert.False(File.Exists(Path.Combine(Start, "temp_export_import", "import", "tablet", "im.vista")))
    End Sub

    <Fact>
    Public Sub Tablet_order_windows_run_to_their_Jet_step()
        File.WriteAllBytes(Path.Combine(Start, "exportvista.mdb"), {7, 7, 7})
        Dim ejra As String = Nothing
        Try
            Ui.Run(Sub()
                       Login()
                       Dim f = MiveRa.My.MyProject.Forms.FrmExport
                       f.Show()
                       Try
                           ' Orders to a tablet package: a fresh copy of the template, the orders read,
                           ' then the Jet insert into that copy.
                           Ui.OnDialog(Of MiveRa.FrmAdminExportDastour)(Sub(d)
                                                                           d.RadButton1.PerformClick()
                                                                           d.Close()
                                                                       End Sub)
                           f.RadButton2.PerformClick()
                           Assert.Equal({"OleDb is not implemented."}, Ui.Messages)
                           Assert.Equal({7, 7, 7}, File.ReadAllBytes(Path.Combine(Start, "temp_export_import", "Tablet", "Export_tablet", "exportvista.mdb")))

                           ' Executed orders to server files: the executed orders are read, then the
                           ' Jet connection to the package's copy of the template.
                           Ui.OnDialog(Of MiveRa.FrmAdminExport_Ejra)(Sub(d)
                                                                         Try
                                                                             d.RadButton1.PerformClick()
                                                                         Catch ex As Exception
                                                                             ejra = ex.Message
                                                                         End Try
                                                                         d.Close()
                                                                     End Sub)
                           f.RadButton3.PerformClick()
                           Assert.Equal("OleDb is not implemented.", ejra)
                       Finally
                           f.Close()
                       End Try
                   End Sub)
        Finally
            File.Delete(Path.Combine(Start, "exportvista.mdb"))
        End Try
    End Sub

    <Fact>
    Public Sub PM_update_renames_the_code_in_the_five_tables()
        db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code) VALUES ('T-1', 'PMU-OLD')")
        db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, PM_Code) VALUES (@p0, 'PMU-OLD')", Guid.NewGuid())
        db.Query("INSERT INTO JoinPipe_Manhool (OBJECTID, PMcode_Ebteda, PMCode_Enteha) VALUES (901, 'PMU-OLD', 'PMU-X'), (902, 'PMU-X', 'PMU-OLD')")
        db.Query("INSERT INTO TagNasb (Code_PM) VALUES ('PMU-OLD')")
        Dim sheet As New DataTable
        sheet.Columns.Add("PMOLD")
        sheet.Columns.Add("PMNEW")
        sheet.Rows.Add("PMU-OLD", "PMU-NEW")
        Ui.Run(Sub()
                   Login()
                   Ui.OnDialog(Of MiveRa.PMUpdate)(Sub(f)
                                                       f.RadGridView1.DataSource = sheet
                                                       f.RadButton1.PerformClick()
                                                       f.Close()
                                                   End Sub)
                   MiveRa.My.MyProject.Forms.FrmBazres.RadButtonElement47.PerformClick()
               End Sub)
        Assert.Equal({"1 تعداد به روزرسانی :  "}, Ui.Messages)
        Assert.Equal(1, db.Query("SELECT * FROM Vista_Tag_Tbl WHERE PM_Code = 'PMU-NEW'").Rows.Count)
        Assert.Equal(1, db.Query("SELECT * FROM Dastour_Tbl WHERE PM_Code = 'PMU-NEW'").Rows.Count)
        Assert.Equal(1, db.Query("SELECT * FROM JoinPipe_Manhool WHERE OBJECTID = 901 AND PMcode_Ebteda = 'PMU-NEW'").Rows.Count)
        Assert.Equal(1, db.Query("SELECT * FROM JoinPipe_Manhool WHERE OBJECTID = 902 AND PMCode_Enteha = 'PMU-NEW'").Rows.Count)
        Assert.Equal(1, db.Query("SELECT * FROM TagNasb WHERE Code_PM = 'PMU-NEW'").Rows.Count)
        Assert.Equal(0, db.Query("SELECT * FROM JoinPipe_Manhool WHERE PMcode_Ebteda = 'PMU-OLD' OR PMCode_Enteha = 'PMU-OLD'").Rows.Count)
    End Sub

    <Fact>
    Public Sub Excel_work_orders_are_issued_to_the_chosen_executor()
        db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi) VALUES ('Cleaning', 'XF-01')")
        Dim faaliyat = CLng(db.Query("SELECT Faaliyat_ID FROM Faaliyat_Tbl WHERE Code_Hamahangsazi = 'XF-01'").Rows(0)(0))
        db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code) VALUES ('XT-7', 'XPM-7')")
        Dim sheet As New DataTable
        sheet.Columns.Add("DATE")
        sheet.Columns.Add("ShabakeAsli")
        sheet.Columns.Add("PM_CODE")
        sheet.Rows.Add("1404/02/10", "XF-01", "XPM-7")
        Dim profile As Integer, gajet As Integer
        Ui.Run(Sub()
                   Login()
                   Ui.OnDialog(Of MiveRa.Excel_File_Import)(Sub(f)
                                                                Ui.OnDialog(Of MiveRa.FrmEntekhabeMojri)(Sub(m)
                                                                                                             m.MaskedTextBox1.Text = "1404/02/10"
                                                                                                             m.RadButton1.PerformClick()
                                                                                                         End Sub)
                                                                f.BtnEntekhabeKarmand.PerformClick()
                                                                profile = f.Profile_ID
                                                                gajet = f.Gajet_ID
                                                                f.RadGridView1.DataSource = sheet
                                                                f.BtnAdd_DastureAmal.PerformClick()
                                                                f.Close()
                                                            End Sub)
                   MiveRa.My.MyProject.Forms.FrmBazres.RadButtonElement23.PerformClick()
               End Sub)
        Assert.Equal({"1 تعداد دستورکار به ثبت رسیده :  "}, Ui.Messages)
        Dim row = db.Query("SELECT * FROM Dastour_Tbl WHERE PM_Code = 'XPM-7'").Rows.Cast(Of DataRow).Single()
        Assert.Equal(faaliyat, CLng(row("Faaliyat_ID")))
        Assert.Equal("XT-7", row("Vista_Tag"))
        Assert.Equal("1404/02/10", row("Tarikhe_Sodour"))
        Assert.Equal(profile, CInt(row("Profile_ID")))
        Assert.Equal(gajet, CInt(row("Gajet_ID")))
        Assert.Equal(1, CInt(row("Vaziyat")))
    End Sub

    <Fact>
    Public Sub Pipe_documents_from_the_window_and_from_Excel()
        db.Query("INSERT INTO AmaliyatLoole_Tbl (AmaliyatLoole_Title) VALUES ('Videometry')")
        db.Query("INSERT INTO JoinPipe_Manhool (OBJECTID, PMcode_Ebteda, PMCode_Enteha) VALUES (777, 'DM-1', 'DM-2')")
        Dim video = Path.Combine(Work, "v1.mp4"), report = Path.Combine(Work, "r1.pdf")
        File.WriteAllBytes(video, {1, 1})
        File.WriteAllBytes(report, {2, 2})
        Dim sheet As New DataTable
        For c = 0 To 11
            sheet.Columns.Add("F" & (c + 1))
        Next
        sheet.Rows.Add("DM-1", "DM-2", "1404/03/01", "ok", "3", video, report, "2", "41.5", "300", "PVC", Path.Combine(Work, "wrc.xls"))
        sheet.Rows.Add("DM-1", "DM-9", "1404/03/01", "", "1", video, Path.Combine(Work, "none.pdf"), "1", "1", "1", "", "")
        Dim docs As New List(Of String)
        Dim colors As New List(Of Color)
        Dim jet As String = Nothing
        Ui.Run(Sub()
                   Login()
                   Dim host = MiveRa.My.MyProject.Forms.FrmAmaliyateLooleSabt
                   host.Show()
                   Try
                       ' One document picked in FrmMostanadatLoole goes into the host's grid.
                       Ui.OnDialog(Of MiveRa.FrmMostanadatLoole)(Sub(d)
                                                                     d.TxtMostanad_Name.Text = "plan"
                                                                     d.TxtMostanad_Path.Text = report
                                                                     d.RadButton2.PerformClick()
                                                                 End Sub)
                       host.RadButton2.PerformClick()
                       For Each c In host.GridViewAmaliyateLoole_Mostanadat.Rows(0).Cells
                           docs.Add(CStr(c.Value))
                       Next

                       ' The Excel transfer: check the sheet, pick the executor, save up to the Jet
                       ' read of the row's defect workbook.
                       Ui.OnDialog(Of MiveRa.FrmMostanadatelooleExcel)(Sub(f)
                                                                           f.RadGridView1.DataSource = sheet
                                                                           f.RadButton1.Enabled = True
                                                                           f.RadButton1.PerformClick()
                                                                           For Each c In {0, 1, 5, 6, 11}
                                                                               colors.Add(f.RadGridView1.Rows(0).Cells(c).Style.BackColor)
                                                                               colors.Add(f.RadGridView1.Rows(1).Cells(c).Style.BackColor)
                                                                           Next
                                                                           Ui.OnDialog(Of MiveRa.FrmEntekhabeMojriExcelLoole)(Sub(m) m.RadButton1.PerformClick())
                                                                           f.BtnEntekhabeKarmand.PerformClick()
                                                                           Try
                                                                               f.BtnAdd_DastureAmal.PerformClick()
                                                                           Catch ex As Exception
                                                                               jet = ex.Message
                                                                           End Try
                                                                           f.Close()
                                                                       End Sub)
                       host.RadButton3.PerformClick()
                   Finally
                       host.Close()
                   End Try
               End Sub)
        Assert.Equal({"1", "plan", report, Today_Persian(), ".pdf"}, docs)
        ' Cells 0, 1, 5, 6, 11 of rows 0 and 1: no pipe DM-1 to DM-9, missing workbook and report.
        Assert.Equal({Color.Empty, Color.Red, Color.Empty, Color.Red, Color.Empty, Color.Empty, Color.Empty, Color.Orange, Color.Magenta, Color.Magenta}, colors)
        Assert.Equal("OleDb is not implemented.", jet)
        Dim sabt = db.Query("SELECT * FROM AmaliyatLooleSabt_Tbl WHERE L_ID = '777'").Rows.Cast(Of DataRow).Single()
        Assert.Equal(777.0, CDbl(sabt("Loole_ID")))
        Assert.Equal("1404/03/01", sabt("Tarikh"))
        Assert.Equal(3, CInt(sabt("OperatingRate")))
        Assert.Equal(41.5, CDbl(sabt("VideoMetryLength")))
        Dim saved = db.Query("SELECT * FROM AmaliyatLooleMostanad_Tbl WHERE SAbtLoole_ID = @p0 ORDER BY Extention", sabt("SAbtLoole_ID")).Rows.Cast(Of DataRow).ToList()
        Assert.Equal({".mp4", ".pdf"}, saved.Select(Function(r) CStr(r("Extention"))))
        For Each r In saved
            Dim copy = Path.Combine(Work, "PathFile", "MostanadatLoole", r("Mostanadat").ToString & CStr(r("Extention")))
            Assert.Equal(File.ReadAllBytes(If(CStr(r("Extention")) = ".mp4", video, report)), File.ReadAllBytes(copy))
        Next
    End Sub

    ''' <summary>The sync window from the ribbon: a backup, an order added after it, a restore that
    ''' brings the database back to the backup (the order is gone); its import is FrmExport's, which
    ''' runs up to its Jet step.</summary>
    <Fact>
    Public Sub Sync_window_backs_up_restores_and_imports_a_package()
        Dim backup = Path.Combine(Work, "vista.bak")
        Dim order = Guid.NewGuid()
        Dim added As Integer = -1
        Dim photo(1023) As Byte
        Call New Random(3).NextBytes(photo)
        Dim photoId = Guid.NewGuid()
        Make_Order_Package(photo, photoId)
        ZipFile.CreateFromDirectory(Path.Combine(Start, "File_Send_Server"), Path.Combine(Work, "outer.zip"))
        Dim package = Path.Combine(Work, "vista.Export")
        Call New EncryptDecrypt.MyEncryptor("YOUR_ENCRYPTION_PASSWORD").Encrypt(Path.Combine(Work, "outer.zip"), package)
        Ui.Run(Sub()
                   Login()
                   Ui.OnDialog(Of MiveRa.FrmSync)(Sub(f)
                                                      Ui.SaveFileAs = backup
                                                      f.Button1.PerformClick()
                                                      db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Profile_ID, Tarikhe_Sodour, PM_Code, Vaziyat) VALUES (@p0, 1, 1, '1404/01/01', 'PM1001', 0)", order)
                                                      added = db.Query("SELECT * FROM Dastour_Tbl WHERE Dastour_ID = @p0", order).Rows.Count
                                                      Ui.SaveFileAs = backup
                                                      f.Button2.PerformClick()
                                                      Ui.SaveFileAs = package
                                                      f.BtnShow.PerformClick()
                                                      f.Close()
                                                  End Sub)
                   MiveRa.My.MyProject.Forms.FrmBazres.RadButtonElement27.PerformClick()
               End Sub)
        Assert.Equal({"پشتیبان گیری اطلاعات با موفقیت انجام شد", "بازیابی اطلاعات با موفقیت انجام شد", "بروز مشکل هنگام بارگیری اطلاعات"}, Ui.Messages)
        Assert.Equal(1, added)
        Assert.Equal(0, db.Query("SELECT * FROM Dastour_Tbl WHERE Dastour_ID = @p0", order).Rows.Count)
        Assert.Equal(photo, File.ReadAllBytes(Path.Combine(Work, "PathFile", "Files", photoId.ToString & ".jpg")))
    End Sub
End Class
