Imports System.IO
Imports System.Globalization

''' <summary>The windows the ribbon offers, the server window's connection test, a grid's exports.</summary>
Public Class WindowTests
    Implements IClassFixture(Of Database), IDisposable

    Private ReadOnly Db As Database

    Public Sub New(db As Database)
        Me.Db = db
    End Sub

    ''' <summary>The main window keeps its access object's connection: the next class's database gets a new one.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() MiveRa.My.MyProject.Forms.FrmBazres = Nothing)
    End Sub

    Private Shared Sub Login()
        ' The map folder and the camera a user sets (FrmPathFile, FrmGps_Config).
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs", "ESRI", "sample"))
        SaveSetting("Vista_proj_1", "MySettings", "Device_id", "0")
        SaveSetting("Vista_proj_1", "MySettings", "cameraResolation_w", "640")
        SaveSetting("Vista_proj_1", "MySettings", "cameraResolation_h", "480")
        MiveRa.My.MyProject.Forms.FrmBazres = Nothing
        Ui.Reset()
        Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                            f.TxtUserName.Text = "admin"
                                            f.TxtPassword.Text = "admin"
                                            f.BtnLogin.PerformClick()
                                        End Sub)
        Assert.True(MiveRa.My.MyProject.Forms.FrmBazres.Fun_Login())
    End Sub

    ''' <summary>Closes every window the program opens over FrmBazres once it has shown; keeps their names.</summary>
    Private Shared Function CloseShown(opened As List(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If TypeOf f Is MiveRa.FrmBazres OrElse Not f.Visible OrElse f.GetType().Namespace <> "MiveRa" Then Continue For
                                   If Not opened.Contains(f) Then opened.Add(f)
                                   f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub Every_ribbon_window_opens_without_an_error()
        Db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz) VALUES (@p0, @p1, 1)", "شستشو", "10")
        ' Not clicked: frmMapGrade's Load opens an Access file (OleDb: not on Mono, its finalizer ends the process);
        ' GozareshAmari's charts (Mono's DataVisualization) and GozareshAkhrinVaziyat's PIVOT with no fields yet fail on open.
        Dim skip = {"RadButtonElement30", "RadButtonElement52", "RadButtonElement54"}
        Ui.Run(Sub()
                   Login()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Dim opened As New List(Of Form)
                   Dim t = CloseShown(opened)
                   For Each tab As Telerik.WinControls.UI.RibbonTab In main.RadRibbonBar1.CommandTabs
                       For Each g As Telerik.WinControls.UI.RadRibbonBarGroup In tab.Items
                           For Each b In g.Items.OfType(Of Telerik.WinControls.UI.RadButtonElement)()
                               If skip.Contains(b.Name) OrElse b.Visibility <> Telerik.WinControls.ElementVisibility.Visible Then Continue For
                               b.PerformClick()
                           Next
                       Next
                   Next
                   t.Stop()
                   ' Windows that were not disposed would be finalized with their owner at exit, which Mono can't do.
                   For Each f In opened
                       If Not f.IsDisposed Then f.Dispose()
                   Next
                   Assert.True(opened.Count > 40, String.Join(", ", opened.Select(Function(f) f.Name)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Server_window_says_the_connection_is_right()
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmServer)(Sub(f)
                                                        f.BtnTest.PerformClick()
                                                        f.Close()
                                                    End Sub)
                   MiveRa.My.MyProject.Forms.FrmServer.ShowDialog()
                   MiveRa.My.MyProject.Forms.FrmServer.Dispose()
                   Assert.Equal({"اتصال صحیح می باشد"}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Work_order_grid_exports_its_Persian_rows_to_four_formats()
        Dim pc As New PersianCalendar
        Dim today = String.Format("{0:0000}/{1:00}/{2:00}", pc.GetYear(Now), pc.GetMonth(Now), pc.GetDayOfMonth(Now))
        Dim nahiye = Db.Query("SELECT Nahiye_ID FROM Nahiye_Tbl WHERE Nahiye_Title = @p0", "ALL Area").Rows(0)(0)
        Db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz) VALUES (@p0, @p1, 1)", "لایروبی منهول", "20")
        Dim faaliyat = Db.Query("SELECT Faaliyat_ID FROM Faaliyat_Tbl WHERE Faaliyate_Title = @p0", "لایروبی منهول").Rows(0)(0)
        Db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID) VALUES (@p0, @p1, 120, @p2)", "T-77", "PM-7701", nahiye)
        Db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Sader_Konande_Personal_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID, Noe_Dastour, PM_Code, Vista_Tag, Vaziyat) " &
                 "VALUES (@p0, @p1, 1, 1, @p2, '10:00', 1, 1, @p3, @p4, 0)", Guid.NewGuid(), faaliyat, today, "PM-7701", "T-77")
        Dim dir = Path.Combine(Path.GetTempPath(), "mivera-export-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Ui.Run(Sub()
                   Login()
                   Dim f = MiveRa.My.MyProject.Forms.FrmDasturKar_Koli
                   f.Show()
                   Try
                       Assert.Empty(Ui.Messages)
                       Ui.WaitFor(Function() f.GridDasturat.Rows.Count > 0)
                       ' The window's menu items ask for the file in a SaveFileDialog, which can't be answered here:
                       ' its grid is exported as they do it.
                       Call New Telerik.WinControls.UI.Export.ExportToCSV(f.GridDasturat).RunExport(Path.Combine(dir, "x.csv"))
                       Call New Telerik.WinControls.UI.Export.ExportToHTML(f.GridDasturat).RunExport(Path.Combine(dir, "x.html"))
                       Call New Telerik.WinControls.UI.Export.ExportToExcelML(f.GridDasturat) With {.SheetName = "Vista_Export", .ExportVisualSettings = True}.RunExport(Path.Combine(dir, "x.xls"))
                       Call New Telerik.WinControls.UI.Export.ExportToPDF(f.GridDasturat) With {.ExportVisualSettings = True}.RunExport(Path.Combine(dir, "x.pdf"))
                   Finally
                       f.Close()
                       f.Dispose()
                   End Try
               End Sub)
        For Each name In {"x.csv", "x.html", "x.xls"}
            Dim text = Net.WebUtility.HtmlDecode(File.ReadAllText(Path.Combine(dir, name)))
            Assert.Contains("لایروبی منهول", text)
            Assert.Contains("PM-7701", text)
        Next
        Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(dir, "x.pdf")))
    End Sub
End Class
