Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Telerik.WinControls.UI

''' <summary>
''' The report windows of the reports ribbon: latest status, statistics (charts), manhole evaluation,
''' printed work orders and work reports (MyPrintDocument), the distribution map, flow meters and
''' installed tags. Data: two regions, three zones, two activities with fields, orders and executions.
''' </summary>
Public Class ReportTests2
    Implements IClassFixture(Of Database), IDisposable

    Private ReadOnly db As Database
    Private Shared Seeded As Database
    Private Shared ReadOnly Today As String = PersianToday()
    ''' <summary>An empty folder of this run for the exported files.</summary>
    Private Shared ReadOnly Exports As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mivera-exports-" & Guid.NewGuid().ToString("N"))).FullName

    Public Sub New(db As Database)
        Me.db = db
        If Seeded IsNot db Then
            Seed()
            Seeded = db
        End If
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs/ESRI/sample"))
    End Sub

    ''' <summary>The main window's access rights keep a connection to this fixture's server: the next test
    ''' class gets a main window of its own (left, not disposed).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() MiveRa.My.MyProject.Forms.m_FrmBazres = Nothing)
    End Sub

    Private Shared Function PersianToday() As String
        Dim pc As New Globalization.PersianCalendar
        Return pc.GetYear(Now.Date) & "/" & pc.GetMonth(Now.Date).ToString("00") & "/" & pc.GetDayOfMonth(Now.Date).ToString("00")
    End Function

    ''' <summary>Region 1 (zone 2, "ALL Area" zone 3), region 2 (zone 4); activities 38 and 39 with their fields;
    ''' one executed order per activity and manhole, reviewed by a supervisor.</summary>
    Private Sub Seed()
        db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (1, @p0), (2, @p1)", "منطقه یک", "منطقه دو")
        db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 1)", "ناحیه یک")
        db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 1)", "ALL Area")
        db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 2)", "ناحیه دو")
        db.Query("INSERT INTO Personal_Tbl (Fname, Lname, Username, Password) VALUES (@p0, @p1, 'm', 'm')", "علی", "مجری")
        db.Query("INSERT INTO Personal_Tbl (Fname, Lname, Username, Password) VALUES (@p0, @p1, 'n', 'n')", "رضا", "ناظر")
        db.Query("INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) VALUES (@p0, 2)", "شرکت الف")
        db.Query("INSERT INTO Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) VALUES (2, 2, 2)")
        db.Query("INSERT INTO Code_Mane_Tbl (Mane_Title, Code_Hamahangsazi, Bazdar, Vazn, Nomre) VALUES (@p0, '2', 1, 1, 4)", "درب قفل")
        ' Activity 38 is the one the latest-status and statistics reports read.
        For Each id In {38, 39}
            db.Query("INSERT INTO Faaliyat_Tbl (Faaliyat_ID, Faaliyate_Title, Code_Hamahangsazi) VALUES (@p0, @p1, '1')", id, If(id = 38, "بازدید منهول", "لایروبی"))
            db.Query("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES (@p0, @p1)", "بخش " & id, id)
        Next
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Vazn, Nomre) VALUES (1, @p0, 1, 1, 5)", "ترک")
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Vazn, Nomre) VALUES (1, @p0, 1, 1, 3)", "رسوب")
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Vazn, Nomre) VALUES (1, @p0, 3, 0, 0)", "عمق")
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Vazn, Nomre) VALUES (2, @p0, 3, 0, 0)", "حجم")
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Vazn, Nomre) VALUES (2, @p0, 1, 1, 2)", "شستشو")
        db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID) VALUES ('T1', 'PM1001', 1, 2), ('T2', 'PM1002', 1, 2), ('T3', 'PM1003', 2, 4)")
        ' activity, PM code, field values (in field order), obstacle, minutes
        Execute(38, "PM1001", {"1", "1", "120"}, 1, 30)
        Execute(38, "PM1003", {"1", "0", "90"}, 2, 50)
        Execute(39, "PM1002", {"7", "1"}, 1, 20)
        Execute(39, "PM1003", {"4", "0"}, 1, 40)
        db.Query("INSERT INTO TagNasb (Code_PM) VALUES ('PM1004'), ('PM1008')")
        db.Query("INSERT INTO FlowMeter_Tbl (FlowMeter_ID, FlowMeter_Name, FlowMeter_PM, FlowMeter_Web) VALUES (1, 'FM-A', 'PM1005', 'http://127.0.0.1/fm'), (2, 'FM-B', 'PM1009', 'http://127.0.0.1/fm2')")
    End Sub

    Private Sub Execute(faaliyat As Integer, pm As String, values As String(), mane As Integer, minutes As Integer)
        Dim dastour = Guid.NewGuid(), archive = Guid.NewGuid()
        db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Sader_Konande_Personal_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID, Noe_Dastour, PM_Code, Vista_Tag, Vaziyat) VALUES (@p0, @p1, 1, 1, @p2, '08:00', 1, 0, @p3, 'T', 2)", dastour, faaliyat, Today, pm)
        db.Query("INSERT INTO Archive_Tbl (Archive_ID, Dastour_ID, Tarikhe_Ejra_Start, Tarikhe_Ejra_End, Saate_Ejra_Start, Saate_Ejra_End, Zamane_sarf_Shode_be_Daghighe, Vaziyat, Mane_Darad, Code_Mane_ID, Type, Nazer, TozihNazer, PersonalIDNazer) VALUES (@p0, @p1, @p2, @p2, '09:00', '10:00', @p3, 2, 0, @p4, 0, @p5, '', 3)", archive, dastour, Today, minutes, mane, "تایید")
        ' The profile of the executor (2) is the one the order names.
        db.Query("UPDATE Dastour_Tbl SET Profile_ID = 2 WHERE Dastour_ID = @p0", dastour)
        Dim fields = db.Query("SELECT Faaliyat_Fields_ID FROM Faaliyat_Fields_Tbl INNER JOIN Bakhsh_Tbl ON Bakhsh = Bakhsh_ID WHERE Faaliyat_ID = @p0 ORDER BY Faaliyat_Fields_ID", faaliyat)
        For i = 0 To values.Length - 1
            db.Query("INSERT INTO Field_Value_Tbl (Faaliyat_Fields_ID, Archive_ID, Value) VALUES (@p0, @p1, @p2)", fields.Rows(i)(0), archive, values(i))
        Next
        db.Query("INSERT INTO Tbl_Join_Dastour (Archive_ID, Dastour_ID) VALUES (@p0, @p1)", archive, dastour)
    End Sub

    ''' <summary>The session's scope: region 120 (everything), a region's "ALL Area" zone, or one zone.</summary>
    Private Shared Sub Scope(region As Integer, zone As Integer, title As String)
        Dim main = MiveRa.My.MyProject.Forms.FrmBazres
        main.Current_Manategh_ID = region
        main.Current_Navahi_ID = zone
        main.Current_Navahi_title = title
    End Sub

    Private Shared Function Column(grid As RadGridView, name As String) As List(Of String)
        Return Enumerable.Range(0, grid.Rows.Count).Select(Function(i) CStr(grid.Rows(i).Cells(name).Value.ToString())).ToList()
    End Function

    ''' <summary>A control of a form the test project can't name (private, or of a library it doesn't reference).</summary>
    Private Shared Function Member(f As Object, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Function Ys(series As Object) As IEnumerable(Of Double)
        Return Enumerable.Cast(Of Object)(CType(series.Points, IEnumerable)).Select(Function(p) CDbl(p.YValues(0))).ToList()
    End Function

    ''' <summary>Every summary of the grid sits on one of its columns.</summary>
    Private Shared Sub SummariesOnColumns(grid As RadGridView)
        For Each row In grid.MasterTemplate.SummaryRowsTop
            For Each item In row
                Assert.True(grid.Columns(item.Name) IsNot Nothing, "no column " & item.Name)
            Next
        Next
    End Sub

    Private Shared Function Headers(grid As RadGridView) As List(Of String)
        Return Enumerable.Range(0, grid.Columns.Count).Select(Function(i) grid.Columns(i).HeaderText).ToList()
    End Function

    ''' <summary>Opens a window from its ribbon button; the handler works in it while it shows, then closes it.</summary>
    Private Shared Sub FromRibbon(Of T As Form)(button As Telerik.WinControls.UI.RadButtonElement, work As Action(Of T))
        Dim failure As Exception = Nothing
        Dim ran = False
        Ui.OnDialog(Of T)(Sub(f)
                              Try
                                  work(f)
                              Catch ex As Exception
                                  failure = ex
                              Finally
                                  ran = True
                                  f.Close()
                              End Try
                          End Sub)
        button.PerformClick()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Assert.True(ran, GetType(T).Name & " did not show")
    End Sub


    ''' <summary>The print preview of a report: its first page as shown.</summary>
    Private Shared Function PreviewPage(dialog As RadPrintPreviewDialog) As Bitmap
        Dim pages = CType(GetType(RadPrintPreviewDialog).GetProperty("Pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), IList(Of Bitmap))
        Return pages(0)
    End Function

    Private Shared Function Inked(b As Bitmap, top As Double, bottom As Double) As Boolean
        For y = CInt(b.Height * top) To CInt(b.Height * bottom) - 1 Step 2
            For x = 0 To b.Width - 1 Step 2
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub Latest_status_pivots_activity_38_per_scope_and_exports()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.GozareshAkhrinVaziyat)(main.RadButtonElement52,
                       Sub(f)
                           Dim g = f.RadGridView2
                           Assert.Equal({"PM1001", "PM1003"}, Column(g, "کد pm").OrderBy(Function(s) s))
                           Assert.Contains("ترک", Headers(g))
                           Assert.Contains("عمق", Headers(g))
                           Assert.DoesNotContain("حجم", Headers(g))
                           Dim r = Column(g, "کد pm").IndexOf("PM1003")
                           Assert.Equal("90", g.Rows(r).Cells("عمق").Value.ToString())
                           Assert.Equal("0", g.Rows(r).Cells("رسوب").Value.ToString())
                           ' The record's orders
                           g.CurrentRow = g.Rows(r)
                           f.GetType().GetMethod("RadGridView2_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {g, New GridViewCellEventArgs(g.Rows(r), g.Columns(0))})
                           Assert.Equal(1, f.RadGridView1.Rows.Count)
                           Assert.Equal("بازدید منهول", f.RadGridView1.Rows(0).Cells(0).Value.ToString())
                           SummariesOnColumns(g)
                           SummariesOnColumns(f.RadGridView1)
                           ' CSV export of the shown rows
                           Dim csv = Path.Combine(Exports, "akhrin.csv")
                           Ui.SaveFileAs = csv
                           Try
                               f.ToolStripMenuItemCSVExport.PerformClick()
                           Catch ex As ComponentModel.Win32Exception
                               ' Process.Start: no program here opens .csv files
                           End Try
                           Dim text = File.ReadAllText(csv)
                           Assert.Contains("PM1001", text)
                           Assert.Contains("PM1003", text)
                       End Sub)
                   Scope(2, 4, "ناحیه دو")
                   FromRibbon(Of MiveRa.GozareshAkhrinVaziyat)(main.RadButtonElement52,
                       Sub(f) Assert.Equal({"PM1003"}, Column(f.RadGridView2, "کد pm")))
                   Scope(1, 3, "ALL Area")
                   FromRibbon(Of MiveRa.GozareshAkhrinVaziyat)(main.RadButtonElement52,
                       Sub(f) Assert.Equal({"PM1001"}, Column(f.RadGridView2, "کد pm")))
               End Sub)
    End Sub
    <Fact>
    Public Sub Statistics_sum_fields_per_zone_and_chart_a_clicked_column()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.GozareshAmari)(main.RadButtonElement54,
                       Sub(f)
                           Dim g = f.RadGridView2
                           Assert.Equal(2, g.Rows.Count)
                           Assert.Equal({"تعداد بازدید", "ترک", "رسوب"}, Headers(g).Skip(2))
                           Dim r = Column(g, "ناحیه").IndexOf("ناحیه دو")
                           Assert.Equal("1", g.Rows(r).Cells("تعداد بازدید").Value.ToString())
                           Assert.Equal("1", g.Rows(r).Cells("ترک").Value.ToString())
                           Assert.Equal("0", g.Rows(r).Cells("رسوب").Value.ToString())
                           f.GetType().GetMethod("RadGridView2_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {g, New GridViewCellEventArgs(g.Rows(0), g.Columns(3))})
                           Assert.Equal({100.0, 100.0}, Ys(Member(f, "Chart1").Series(0)))
                           Assert.Equal(2, Member(f, "Chart2").Series.Count)
                           Assert.Equal({50.0, 50.0}, Ys(Member(f, "Chart3").Series(0)))
                       End Sub)
                   Scope(1, 2, "ناحیه یک")
                   FromRibbon(Of MiveRa.GozareshAmari)(main.RadButtonElement54,
                       Sub(f) Assert.Equal({"ناحیه یک"}, Column(f.RadGridView2, "ناحیه")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Evaluation_ranks_reviewed_records_and_lists_their_defects()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.GozareshEmtiyaz)(main.RadButtonElement53,
                       Sub(f)
                           Dim g = f.RadGridView2
                           Assert.Equal(4, g.Rows.Count)
                           Assert.Equal("PM1001", g.Rows(0).Cells("کد PM").Value.ToString())
                           Assert.Equal("8", g.Rows(0).Cells("امتیاز").Value.ToString())
                           Dim r = Column(g, "عنوان کد مانع").IndexOf("درب قفل")
                           g.CurrentRow = g.Rows(r)
                           f.GetType().GetMethod("RadGridView2_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {g, New GridViewCellEventArgs(g.Rows(r), g.Columns(0))})
                           Dim d = f.RadGridView1
                           Assert.Equal({"ترک", "درب قفل"}, Enumerable.Range(0, d.Rows.Count).Select(Function(i) d.Rows(i).Cells(0).Value.ToString()).OrderBy(Function(x) x))
                           SummariesOnColumns(g)
                           ' Excel (XML spreadsheet) and HTML exports of the shown rows
                           Dim xls = Path.Combine(Exports, "emtiyaz.xls")
                           Ui.SaveFileAs = xls
                           Try
                               f.ToolStripMenuItemExcelExport.PerformClick()
                           Catch ex As ComponentModel.Win32Exception
                               ' Process.Start: no program here opens .xls files
                           End Try
                           Dim sheet = XDocument.Load(xls)
                           Assert.Equal(4, sheet.Descendants().Where(Function(x) x.Name.LocalName = "Cell" AndAlso x.Value.StartsWith("PM100")).Count())
                           Dim html = Path.Combine(Exports, "emtiyaz.html")
                           Ui.SaveFileAs = html
                           f.ToolStripMenuItemHTMLExport.PerformClick()
                           Assert.Contains("درب قفل", Net.WebUtility.HtmlDecode(File.ReadAllText(html)))
                       End Sub)
                   Scope(2, 4, "ناحیه دو")
                   FromRibbon(Of MiveRa.GozareshEmtiyaz)(main.RadButtonElement53,
                       Sub(f) Assert.Equal({"PM1003", "PM1003"}, Column(f.RadGridView2, "کد PM")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Work_orders_list_per_activity_and_scope_and_print_with_header()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.ReportDastourKar)(main.RadButtonElement51,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 39
                           f.BtnShow.PerformClick()
                           Dim g = f.RadGridView2
                           Assert.Equal({"PM1002", "PM1003"}, Column(g, "کد PM"))
                           Assert.Equal(Today, g.Rows(0).Cells("تاریخ شروع").Value.ToString())
                           f.RadTextBox3.Text = "55"
                           Dim page As Bitmap = Nothing
                           Ui.OnDialog(Of RadPrintPreviewDialog)(Sub(d)
                                                                     page = PreviewPage(d)
                                                                     d.Close()
                                                                 End Sub)
                           f.RadButton1.PerformClick()
                           Assert.NotNull(page)
                           Assert.True(Inked(page, 0.02, 0.15), "no header")
                           Assert.True(Inked(page, 0.2, 0.4), "no rows")
                       End Sub)
                   Scope(1, 2, "ناحیه یک")
                   FromRibbon(Of MiveRa.ReportDastourKar)(main.RadButtonElement51,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 38
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1001"}, Column(f.RadGridView2, "کد PM"))
                       End Sub)
                   ' A region's "ALL Area" zone sees that region only.
                   Scope(2, 4, "ALL Area")
                   FromRibbon(Of MiveRa.ReportDastourKar)(main.RadButtonElement51,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 39
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1003"}, Column(f.RadGridView2, "کد PM"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Work_reports_pivot_the_activity_fields_and_print()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.ReportGozareshTarikh)(main.RadButtonElement50,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 39
                           f.BtnShow.PerformClick()
                           Dim g = f.RadGridView2
                           Assert.Equal({"PM1002", "PM1003"}, Column(g, "کد pm"))
                           Assert.Equal({"حجم", "شستشو"}, Headers(g).Skip(12))
                           Assert.Equal("4", g.Rows(1).Cells("حجم").Value.ToString())
                           Dim page As Bitmap = Nothing
                           Ui.OnDialog(Of RadPrintPreviewDialog)(Sub(d)
                                                                     page = PreviewPage(d)
                                                                     d.Close()
                                                                 End Sub)
                           f.RadButton1.PerformClick()
                           Assert.True(Inked(page, 0.02, 0.15), "no header")
                           Assert.True(Inked(page, 0.2, 0.4), "no rows")
                       End Sub)
                   Scope(2, 4, "ناحیه دو")
                   FromRibbon(Of MiveRa.ReportGozareshTarikh)(main.RadButtonElement50,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 38
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1003"}, Column(f.RadGridView2, "کد pm"))
                           Assert.Equal("90", f.RadGridView2.Rows(0).Cells("عمق").Value.ToString())
                       End Sub)
                   Scope(1, 3, "ALL Area")
                   FromRibbon(Of MiveRa.ReportGozareshTarikh)(main.RadButtonElement50,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 38
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1001"}, Column(f.RadGridView2, "کد pm"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Distribution_map_lists_an_activity_and_selects_its_manholes()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   ' Its button asks the access rights of the user logged in.
                   Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(l)
                                                       l.TxtUserName.Text = "admin"
                                                       l.TxtPassword.Text = "admin"
                                                       l.BtnLogin.PerformClick()
                                                   End Sub)
                   Assert.True(main.Fun_Login())
                   Scope(120, 1, "ALL Area")
                   FromRibbon(Of MiveRa.FrmPrakandedi_bazres)(main.RadButtonElement7,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 38
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1001", "PM1003"}, Column(f.RadGridView2, "کد pm"))
                           Assert.Contains("ترک", Headers(f.RadGridView2))
                           Assert.Equal("2", f.CountSelection.Text)
                           Assert.Equal(2, Member(f, "axMapControl1").Map.SelectionCount)
                       End Sub)
                   Scope(1, 3, "ALL Area")
                   FromRibbon(Of MiveRa.FrmPrakandedi_bazres)(main.RadButtonElement7,
                       Sub(f)
                           f.DrpFaaliyat.SelectedValue = 39
                           f.BtnShow.PerformClick()
                           Assert.Equal({"PM1002"}, Column(f.RadGridView2, "کد pm"))
                       End Sub)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Flow_meters_list_and_locate_on_the_map()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   FromRibbon(Of MiveRa.FrmFlowMeter)(main.RadButtonElement42,
                       Sub(f)
                           Assert.Equal({"FM-A", "FM-B"}, Column(f.GridDasturat, "FlowMeter_Name"))
                           For i = 0 To f.GridDasturat.Rows.Count - 1
                               f.GridDasturat.Rows(i).IsSelected = True
                           Next
                           f.BtnShowAllPoint.PerformClick()
                           Assert.Equal(2, Member(f, "axMapControl1").Map.SelectionCount)
                       End Sub)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Installed_tags_list_their_manholes()
        ' Showing them on the map goes through SelectFeture.mdb (OleDb), which Mono lacks.
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   FromRibbon(Of MiveRa.FrmTagNasb)(main.RadButtonElement45,
                       Sub(f)
                           Assert.Equal({"PM1004", "PM1008"}, Column(f.RadGridView2, "کد pm"))
                           Assert.Equal(2, f.RadGridView2.SelectedRows.Count)
                           Assert.Equal(2, Member(f, "axMapControl1").Map.LayerCount)
                       End Sub)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
