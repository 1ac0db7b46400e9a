Imports System.Drawing
Imports System.IO
Imports Xunit

''' <summary>
''' Report windows: obstacle codes, pipe history, distribution by date and by
''' time, commitments, pipe status, manhole record, operations. Each test enters two activities
''' with fields, their orders and executions, opens the report as the ribbon does, shows it for a
''' scope and reads its grid.
''' </summary>
Public Class ReportTests1
    Implements IClassFixture(Of Database), IDisposable

    Private ReadOnly db As Database
    Private Shared Seeded As Database
    ' Ids of what Seed entered.
    Private Shared Act1, Act2, ZoneA, ZoneAll1, ZoneB As Long
    Private Shared R1, R2, R3 As Guid
    Private Shared Files As String

    Public Sub New(db As Database)
        Me.db = db
        If Seeded IsNot db Then
            Seed()
            Seeded = db
        End If
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs/ESRI/sample"))
        SaveSetting("Vista_proj_1", "MySettings", "PathFile", Files)
    End Sub

    ''' <summary>The main window's access object keeps this database's connection: the next class gets a new window.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() MiveRa.My.MyProject.Forms.FrmBazres = Nothing)
    End Sub

    ''' <summary>
    ''' Regions 1 and 2; zones A (region 1), "ALL Area" (region 1) and B (region 2); manholes PM1001
    ''' (zone A) and PM1005 (zone B). Activity 1 (fields depth, sediment) done on PM1001 on 1402/05/10
    ''' and on PM1005 on 1402/05/12, both with obstacle "درب قفل"; activity 2 (field crack) on PM1001.
    ''' </summary>
    Private Sub Seed()
        db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (1, @p0)", "منطقه یک")
        db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (2, @p0)", "منطقه دو")
        ZoneA = NewId("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 1)", "Nahiye_Tbl", "Nahiye_ID", "ناحیه الف")
        ZoneAll1 = NewId("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 1)", "Nahiye_Tbl", "Nahiye_ID", "ALL Area")
        ZoneB = NewId("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 2)", "Nahiye_Tbl", "Nahiye_ID", "ناحیه ب")
        db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID) VALUES ('T1', 'PM1001', 1, @p0)", ZoneA)
        db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID) VALUES ('04A1B2C3', 'PM1005', 2, @p0)", ZoneB)
        Dim mane = NewId("INSERT INTO Code_Mane_Tbl (Mane_Title, Code_Hamahangsazi, Bazdar, Vazn, Nomre) VALUES (@p0, '7', 1, 1, 5)", "Code_Mane_Tbl", "Code_Mane_ID", "درب قفل")
        Act1 = NewId("INSERT INTO Faaliyat_Tbl (Faaliyate_Title) VALUES (@p0)", "Faaliyat_Tbl", "Faaliyat_ID", "لایروبی")
        Act2 = NewId("INSERT INTO Faaliyat_Tbl (Faaliyate_Title) VALUES (@p0)", "Faaliyat_Tbl", "Faaliyat_ID", "بازدید")
        Dim b1 = NewId("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES ('b1', @p0)", "Bakhsh_Tbl", "Bakhsh_ID", Act1)
        Dim b2 = NewId("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES ('b2', @p0)", "Bakhsh_Tbl", "Bakhsh_ID", Act2)
        Dim fDepth = NewId("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Nomre) VALUES (@p0, N'عمق', 3, 0)", "Faaliyat_Fields_Tbl", "Faaliyat_Fields_ID", b1)
        Dim fSed = NewId("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Nomre) VALUES (@p0, N'رسوب', 1, 2)", "Faaliyat_Fields_Tbl", "Faaliyat_Fields_ID", b1)
        Dim fCrack = NewId("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Nomre) VALUES (@p0, N'ترک', 1, 3)", "Faaliyat_Fields_Tbl", "Faaliyat_Fields_ID", b2)
        R1 = Execution(Act1, "PM1001", "1402/05/10", mane, {fDepth, "120"}, {fSed, "1"})
        R2 = Execution(Act1, "PM1005", "1402/05/12", mane, {fDepth, "80"}, {fSed, "0"})
        R3 = Execution(Act2, "PM1001", "1402/05/11", 1, {fCrack, "1"})
        ' photos of R1 and R3 under <PathFile>\Files
        Files = Path.Combine(Path.GetTempPath(), "mivera-files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Files, "Files"))
        For Each r In {R1, R3}
            Dim id = Guid.NewGuid()
            db.Query("INSERT INTO File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID, Archive_ID, Exten, ID) VALUES (@p0, @p1, '.jpg', 1)", id, r)
            Using b As New Bitmap(40, 30)
                b.Save(Path.Combine(Files, "Files", id.ToString() & ".jpg"), Imaging.ImageFormat.Jpeg)
            End Using
        Next
        ' pipe work: a wash on pipe 2001 (PM1001-PM1002, zone A) and on pipe 2005 (PM1005-PM1006, zone B)
        Dim wash = NewId("INSERT INTO AmaliyatLoole_Tbl (AmaliyatLoole_Title) VALUES (@p0)", "AmaliyatLoole_Tbl", "AmaliyatLoole_ID", "شستشو")
        For Each pipe In {New Object() {2001, "PM1001", "PM1002", "1402/05/10"}, New Object() {2005, "PM1005", "PM1006", "1402/05/12"}}
            db.Query("INSERT INTO JoinPipe_Manhool (OBJECTID, PMcode_Ebteda, PMCode_Enteha) VALUES (@p0, @p1, @p2)", pipe(0), pipe(1), pipe(2))
            Dim op = Guid.NewGuid()
            db.Query("INSERT INTO AmaliyatLooleSabt_Tbl (SAbtLoole_ID, Loole_ID, PM_Ebteda, PM_Enteha, Tarikh, AmaliyatLoole_ID, Tozihat, Sader_Konande_Personal_ID, L_ID)" &
                     " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 1, @p7)", op, pipe(0), pipe(1), pipe(2), pipe(3), wash, "لوله " & pipe(0), CStr(pipe(0)))
            db.Query("INSERT INTO AmaliyatLooleMostanad_Tbl (Mostanadat, SAbtLoole_ID, Namefile, Tarikh, Extention) VALUES (@p0, @p1, @p2, @p3, '.pdf')", Guid.NewGuid(), op, "گزارش " & pipe(0), pipe(3))
        Next
        ' commitments of activity 1 in zone A and of activity 2 in zone A
        db.Query("INSERT INTO Boodje_Tbl (Faaliyat_ID, TarikhS, TarikhE, Tedad, Mantaghe_ID, Nahiye_ID) VALUES (@p0, '1402/05/01', '1402/05/30', 10, 1, @p1)", Act1, ZoneA)
        db.Query("INSERT INTO Boodje_Tbl (Faaliyat_ID, TarikhS, TarikhE, Tedad, Mantaghe_ID, Nahiye_ID) VALUES (@p0, '1402/05/01', '1402/05/30', 5, 1, @p1)", Act2, ZoneA)
    End Sub

    Private Function NewId(sql As String, table As String, key As String, value As Object) As Long
        db.Query(sql, value)
        Return CLng(db.Query("SELECT MAX(" & key & ") AS m FROM " & table).Rows(0)(0))
    End Function

    ''' <summary>An order of the admin's profile and its execution (Type 0) with the field answers.</summary>
    Private Function Execution(act As Long, pm As String, day As String, mane As Long, ParamArray values()() As Object) As Guid
        Dim dastour = Guid.NewGuid(), archive = Guid.NewGuid()
        db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Sader_Konande_Personal_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID, Noe_Dastour, PM_Code, Vaziyat, Mane_Darad, Code_Mane_ID)" &
                 " VALUES (@p0, @p1, 1, 1, @p2, '07:00', 1, 0, @p3, 2, @p4, @p5)", dastour, act, day, pm, mane <> 1, mane)
        db.Query("INSERT INTO Archive_Tbl (Archive_ID, Dastour_ID, Tarikhe_Ejra_Start, Tarikhe_Ejra_End, Saate_Ejra_Start, Saate_Ejra_End, Zamane_sarf_Shode_be_Daghighe, Vaziyat, Mane_Darad, Code_Mane_ID, Type)" &
                 " VALUES (@p0, @p1, @p2, @p2, '08:00', '09:30', 90, 2, @p3, @p4, 0)", archive, dastour, day, mane <> 1, mane)
        For Each v In values
            db.Query("INSERT INTO Field_Value_Tbl (Faaliyat_Fields_ID, Archive_ID, Value) VALUES (@p0, @p1, @p2)", v(0), archive, v(1))
        Next
        Return archive
    End Function

    ''' <summary>The session scope the reports read from FrmBazres.</summary>
    Private Shared Sub Scope(region As Integer, zone As Long, title As String)
        Dim main = MiveRa.My.MyProject.Forms.FrmBazres
        main.Current_Personal_ID = 1
        main.Current_Manategh_ID = region
        main.Current_Navahi_ID = CInt(zone)
        main.Current_Navahi_title = title
    End Sub

    ''' <summary>Logs in as admin (the ribbon's access checks need the session) and gives the main window.</summary>
    Private Shared Function Login() As MiveRa.FrmBazres
        ' a main window left by another class holds that class's database in its access object
        MiveRa.My.MyProject.Forms.FrmBazres = Nothing
        MiveRa.My.MyProject.Forms.FrmLogin = Nothing
        Dim main = MiveRa.My.MyProject.Forms.FrmBazres
        Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(l)
                                            l.TxtUserName.Text = "admin"
                                            l.TxtPassword.Text = "admin"
                                            l.BtnLogin.PerformClick()
                                        End Sub)
        Assert.True(main.Fun_Login())
        Return main
    End Function

    ''' <summary>Opens the window from its ribbon button; the body works in the shown window, which then closes.</summary>
    Private Shared Sub FromRibbon(Of T As Form)(button As Telerik.WinControls.UI.RadButtonItem, body As Action(Of T))
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim shown = False
        Ui.OnDialog(Of T)(Sub(f)
                              shown = True
                              Try
                                  body(f)
                              Catch ex As Exception
                                  failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                              Finally
                                  f.Close()
                              End Try
                          End Sub)
        button.PerformClick()
        If failure IsNot Nothing Then failure.Throw()
        Assert.True(shown)
    End Sub

    ''' <summary>The grid's rows as lists of cell texts.</summary>
    Private Shared Function Cells(grid As Telerik.WinControls.UI.RadGridView, column As String) As List(Of String)
        Return grid.Rows.Select(Function(r) CStr(If(IsDBNull(r.Cells(column).Value), "", r.Cells(column).Value))).ToList()
    End Function


    ''' <summary>Clicks the grid cell showing this text, as the mouse does (CellClick, then MouseUp).</summary>
    Private Shared Sub ClickCell(grid As Control, text As String, button As MouseButtons)
        Dim t = Ui.All_Controls(grid).OfType(Of DataGridView)().First()
        Dim find = Function() t.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).FirstOrDefault(Function(c) c.Visible AndAlso Convert.ToString(c.Value) = text)
        Ui.WaitFor(Function() find() IsNot Nothing, 5)
        Dim cell = find()
        Dim rect = t.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        Dim e As New MouseEventArgs(button, 1, rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2, 0)
        Protected_Call(t, "OnMouseDown", e)
        Protected_Call(t, "OnMouseUp", e)
    End Sub

    Private Shared Sub Protected_Call(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Presses the mouse on the map of this window at a point in map units.</summary>
    Private Shared Sub ClickMap(f As Form, x As Double, y As Double)
        Dim map = Ui.All_Controls(f).OfType(Of ESRI.ArcGIS.Controls.AxMapControl)().First()
        Dim sx, sy As Integer
        map.ActiveView.ScreenDisplay.DisplayTransformation.FromMapPoint(New ESRI.ArcGIS.Geometry.Point With {.X = x, .Y = y}, sx, sy)
        Protected_Call(map, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, sx, sy, 0))
    End Sub

    ''' <summary>
    ''' Runs an export item of the window's context menu into this file. The export ends with
    ''' Process.Start(file), which needs a desktop opener; this machine has none, so that last step
    ''' throws Win32Exception after the file is written and the success message shown.
    ''' </summary>
    Private Shared Sub Export(menu As ContextMenuStrip, item As ToolStripItem, file As String)
        Ui.SaveFileAs = file
        Try
            Click(menu, item)
        Catch ex As ComponentModel.Win32Exception
        End Try
        Assert.Contains("گزارش با موفقیت تهیه شد", Ui.Messages)
    End Sub

    ''' <summary>Opens the context menu, as a right-click does, and clicks its item.</summary>
    Private Shared Sub Click(menu As ContextMenuStrip, item As ToolStripItem)
        menu.Show(New Point(100, 100))
        item.PerformClick()
        menu.Close()
    End Sub

    ' ---- the reports

    <Fact>
    Public Sub CodeMane_pivots_the_fields_of_each_activity_for_the_scope_and_exports_them()
        Dim csv = Path.Combine(Path.GetTempPath(), "codemane-" & Guid.NewGuid().ToString("N") & ".csv")
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshCodeMane)(Login().RadButtonElement39, Sub(f)
                   Try
                       f.MaskedTextBox1.Text = "1402/05/01"
                       f.MaskedTextBox2.Text = "1402/05/30"
                       Scope(120, 1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act1
                       f.BtnShow.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"PM1001", "PM1005"}, Cells(f.RadGridView2, "کد pm"))
                       Assert.Equal({"120", "80"}, Cells(f.RadGridView2, "عمق"))
                       Assert.Equal({"1", "0"}, Cells(f.RadGridView2, "رسوب"))
                       Assert.Equal({"درب قفل", "درب قفل"}, Cells(f.RadGridView2, "مانع"))
                       Export(f.ContextMenuStrip1, f.ToolStripMenuItemCSVExport, csv)
                       Export(f.ContextMenuStrip1, f.ToolStripMenuItemHTMLExport, csv & ".html")
                       ' region 1 as "ALL Area" sees PM1001 only; zone B sees PM1005 only
                       Scope(1, ZoneAll1, "ALL Area")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1001"}, Cells(f.RadGridView2, "کد pm"))
                       Scope(2, ZoneB, "ناحیه ب")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1005"}, Cells(f.RadGridView2, "کد pm"))
                       Scope(120, 1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act2
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1001"}, Cells(f.RadGridView2, "کد pm"))
                       Assert.Equal({"1"}, Cells(f.RadGridView2, "ترک"))
                       Assert.False(f.RadGridView2.Columns.Contains("عمق"))
                   Finally
                   End Try
                   End Sub)
               End Sub)
        For Each written In {File.ReadAllText(csv), Net.WebUtility.HtmlDecode(File.ReadAllText(csv & ".html"))}
            Assert.Contains("PM1005", written)
            Assert.Contains("عمق", written)
        Next
    End Sub

    <Fact>
    Public Sub ParakandegiTarikh_shows_the_scope_and_the_supervisor_approves_and_rejects()
        Dim html = Path.Combine(Path.GetTempPath(), "tarikh-" & Guid.NewGuid().ToString("N") & ".html")
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshParakandegiTarikh)(Login().RadButtonElement36, Sub(f)
                   Try
                       f.MaskedTextBox1.Text = "1402/05/01"
                       f.MaskedTextBox2.Text = "1402/05/30"
                       Scope(1, ZoneAll1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act1
                       f.BtnShow.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"PM1001"}, Cells(f.RadGridView2, "کد pm"))
                       Assert.Equal({"120"}, Cells(f.RadGridView2, "عمق"))
                       Scope(120, 1, "ALL Area")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1001", "PM1005"}, Cells(f.RadGridView2, "کد pm"))
                       Export(f.ContextMenuStrip1, f.ToolStripMenuItemHTMLExport, html)
                       f.RadGridView2.Rows(0).IsSelected = True
                       f.RadGridView2.Rows(1).IsSelected = False
                       Click(f.ContextMenuStrip1, f.TayidNazerToolStripMenuItem)
                       Assert.Equal({"تایید ناظر", ""}, Cells(f.RadGridView2, "نظر ناظر"))
                       Assert.Equal({"مدیر سیستم", ""}, Cells(f.RadGridView2, "نام ناظر"))
                       f.RadGridView2.Rows(0).IsSelected = False
                       f.RadGridView2.Rows(1).IsSelected = True
                       Ui.InputText = "رسوب زیاد"
                       Click(f.ContextMenuStrip1, f.AdamTayidNazerToolStripMenuItem)
                       Assert.Equal({"تایید ناظر", "عدم تایید ناظر"}, Cells(f.RadGridView2, "نظر ناظر"))
                       Assert.Equal({"", "رسوب زیاد"}, Cells(f.RadGridView2, "توضیحات ناظر"))
                       ' A range with no records empties the grid.
                       f.MaskedTextBox1.Text = "1401/01/01"
                       f.MaskedTextBox2.Text = "1401/01/30"
                       f.BtnShow.PerformClick()
                       Assert.Empty(Cells(f.RadGridView2, "کد pm"))
                   Finally
                       db.Query("UPDATE Archive_Tbl SET Nazer = NULL, TozihNazer = NULL, PersonalIDNazer = NULL")
                   End Try
                   End Sub)
               End Sub)
        Assert.Contains("PM1005", File.ReadAllText(html))
    End Sub

    <Fact>
    Public Sub ParakandegiZaman_shows_end_and_duration_and_the_supervisor_approves_and_rejects()
        Dim xls = Path.Combine(Path.GetTempPath(), "zaman-" & Guid.NewGuid().ToString("N") & ".xls")
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshParakandegi_Zaman)(Login().RadButtonElement48, Sub(f)
                   Try
                       f.MaskedTextBox1.Text = "1402/05/01"
                       f.MaskedTextBox2.Text = "1402/05/30"
                       Scope(2, ZoneB, "ناحیه ب")
                       f.DrpFaaliyat.SelectedValue = Act1
                       f.BtnShow.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"PM1005"}, Cells(f.RadGridView2, "کد pm"))
                       Assert.Equal({"80"}, Cells(f.RadGridView2, "عمق"))
                       Assert.Equal({"09:30"}, Cells(f.RadGridView2, "ساعت پایان"))
                       Assert.Equal({"90"}, Cells(f.RadGridView2, "مدت زمان اجرا"))
                       Export(f.ContextMenuStrip1, f.ToolStripMenuItemExcelExport, xls)
                       Scope(120, 1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act2
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1001"}, Cells(f.RadGridView2, "کد pm"))
                       Assert.Equal({"1"}, Cells(f.RadGridView2, "ترک"))
                       f.RadGridView2.Rows(0).IsSelected = True
                       Click(f.ContextMenuStrip1, f.TayidNazerToolStripMenuItem)
                       Assert.Equal({"تایید ناظر"}, Cells(f.RadGridView2, "نظر ناظر"))
                       Assert.Equal({"مدیر سیستم"}, Cells(f.RadGridView2, "نام ناظر"))
                       f.RadGridView2.Rows(0).IsSelected = True
                       Ui.InputText = "درب باز نشد"
                       Click(f.ContextMenuStrip1, f.AdamTayidNazerToolStripMenuItem)
                       Assert.Equal({"عدم تایید ناظر"}, Cells(f.RadGridView2, "نظر ناظر"))
                       Assert.Equal({"درب باز نشد"}, Cells(f.RadGridView2, "توضیحات ناظر"))
                   Finally
                       db.Query("UPDATE Archive_Tbl SET Nazer = NULL, TozihNazer = NULL, PersonalIDNazer = NULL")
                   End Try
                   End Sub)
               End Sub)
        Dim sheet = File.ReadAllText(xls)
        Assert.Contains("PM1005", sheet)
        Assert.DoesNotContain("PM1001", sheet)
    End Sub

    <Fact>
    Public Sub VaziyateLoole_lists_the_pipe_work_of_the_scope_and_opens_the_pipe_history()
        Dim csv = Path.Combine(Path.GetTempPath(), "vaziyat-" & Guid.NewGuid().ToString("N") & ".csv")
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshVaziyateLoole)(Login().RadButtonElement34, Sub(f)
                   Try
                       f.MaskedTextBox1.Text = "1402/05/01"
                       f.MaskedTextBox2.Text = "1402/05/30"
                       Scope(120, 1, "ALL Area")
                       f.BtnShow.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"PM1001", "PM1005"}, Cells(f.RadGridView2, "PM_Ebteda"))
                       Assert.Equal({"شستشو", "شستشو"}, Cells(f.RadGridView2, "AmaliyatLoole_Title"))
                       Scope(1, ZoneAll1, "ALL Area")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1001"}, Cells(f.RadGridView2, "PM_Ebteda"))
                       Scope(2, ZoneB, "ناحیه ب")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"PM1005"}, Cells(f.RadGridView2, "PM_Ebteda"))
                       Export(f.ContextMenuStrip1, f.ToolStripMenuItemCSVExport, csv)
                       Dim history As List(Of String) = Nothing
                       Ui.OnDialog(Of MiveRa.FrmGozareshLoole)(Sub(h)
                                                                   history = Cells(h.GridViewGozareshAmaliyateLoole_Tbl, "Tozihat")
                                                                   h.Close()
                                                               End Sub)
                       ClickCell(f.RadGridView2, "PM1005", MouseButtons.Right)
                       f.ToolStripMenuItem01.PerformClick()
                       Assert.Equal({"لوله 2005"}, history)
                       ' a second pipe's history shows that pipe's work, not the first one's
                       Scope(120, 1, "ALL Area")
                       f.BtnShow.PerformClick()
                       Ui.OnDialog(Of MiveRa.FrmGozareshLoole)(Sub(h)
                                                                   history = Cells(h.GridViewGozareshAmaliyateLoole_Tbl, "Tozihat")
                                                                   h.Close()
                                                               End Sub)
                       ClickCell(f.RadGridView2, "PM1001", MouseButtons.Right)
                       f.ToolStripMenuItem01.PerformClick()
                       Assert.Equal({"لوله 2001"}, history)
                   Finally
                   End Try
                   End Sub)
               End Sub)
        Assert.Contains("لوله 2005", File.ReadAllText(csv))
    End Sub

    <Fact>
    Public Sub GozareshLoole_finds_the_pipe_typed_or_picked_on_the_map_with_its_documents()
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshLoole)(Login().InfoPipe, Sub(f)
                   Try
                       ' typed end first: the pipe PM1001-PM1002 is still found
                       f.TxtPMCodeEbteda.Text = "PM1002"
                       f.TxtPMCodeEnteha.Text = "PM1001"
                       f.RadButton1.PerformClick()
                       Assert.Equal({"لوله 2001"}, Cells(f.GridViewGozareshAmaliyateLoole_Tbl, "Tozihat"))
                       ClickCell(f.GridViewGozareshAmaliyateLoole_Tbl, "لوله 2001", MouseButtons.Left)
                       Assert.Equal({"گزارش 2001"}, Cells(f.GridViewAmaliyateLoole_Mostanadat, "Namefile"))
                       ' picked on the map: a click on pipe 2005
                       Ui.OnDialog(Of MiveRa.FrmEntekhabLooleGozaresh)(Sub(p)
                                                                           p.BtnSelection.PerformClick()
                                                                           ClickMap(p, 535450, 3950000)
                                                                       End Sub)
                       f.RadDropDownList1.SelectedIndex = 1
                       Assert.Empty(Ui.Messages)
                       Assert.Equal("PM1005", f.TxtPMCodeEbteda.Text)
                       Assert.Equal("PM1006", f.TxtPMCodeEnteha.Text)
                       Assert.Equal({"لوله 2005"}, Cells(f.GridViewGozareshAmaliyateLoole_Tbl, "Tozihat"))
                   Finally
                   End Try
                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Taahod_counts_orders_done_jobs_and_obstacles_of_the_clicked_commitment()
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozareshTaahod)(Login().RadButtonElement44, Sub(f)
                   Try
                       Assert.Equal({"لایروبی", "بازدید"}, Cells(f.GridViewBoodje_Tbl, "Faaliyate_Title"))
                       Dim counts = Function(title As String)
                                        f.GridViewBoodje_Tbl.CurrentRow = f.GridViewBoodje_Tbl.Rows.First(Function(r) CStr(r.Cells("Faaliyate_Title").Value) = title)
                                        Protected_Call(f.GridViewBoodje_Tbl, "OnClick", EventArgs.Empty)
                                        Return {f.TxtDastour.Text, f.txtKarshode.Text, f.txtmane.Text}
                                    End Function
                       ' activity 1 in zone A: one order (PM1001) done with an obstacle; activity 2: one done without
                       Assert.Equal({"1", "0", "1"}, counts("لایروبی"))
                       Assert.Equal({"1", "1", "0"}, counts("بازدید"))
                   Finally
                   End Try
                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Gozaresh_2_counts_the_records_per_obstacle_region_and_zone()
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozaresh_2)(Login().RadButtonElement3, Sub(f)
                   Try
                       f.MaskedTextBox1.Text = "1402/05/01"
                       f.MaskedTextBox2.Text = "1402/05/30"
                       Scope(120, 1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act1
                       f.BtnShow.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"ناحیه الف", "ناحیه ب"}, Cells(f.RadGridView2, "ناحیه").OrderBy(Function(x) x))
                       Assert.Equal({"1", "1"}, Cells(f.RadGridView2, "تعداد"))
                       Assert.Equal({"درب قفل", "درب قفل"}, Cells(f.RadGridView2, "عنوان"))
                       Scope(2, ZoneB, "ناحیه ب")
                       f.BtnShow.PerformClick()
                       Assert.Equal({"ناحیه ب"}, Cells(f.RadGridView2, "ناحیه"))
                       Scope(1, ZoneAll1, "ALL Area")
                       f.DrpFaaliyat.SelectedValue = Act2
                       f.BtnShow.PerformClick()
                       Assert.Equal({"بدون مانع"}, Cells(f.RadGridView2, "عنوان"))
                       Assert.Equal({"منطقه یک"}, Cells(f.RadGridView2, "منطقه"))
                   Finally
                   End Try
                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Gozaresh_1_shows_the_record_of_a_manhole_typed_scanned_or_picked_on_the_map()
        Dim tagFile = Path.Combine(Path.GetTempPath(), "mivera-tag-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(tagFile, "UID=04A1B2C3" & vbLf)
        Environment.SetEnvironmentVariable("MIVERA_RFID_TAG_FILE", tagFile)
        SaveSetting("Vista_proj_1", "MySettings", "ModelReader", "1")
        SaveSetting("Vista_proj_1", "MySettings", "RFID_portname", "1")
        Ui.Run(Sub()
                   Ui.Reset()
                   FromRibbon(Of MiveRa.FrmGozaresh_1)(Login().RadButtonElement2, Sub(f)
                   Try
                       f.TxtPMcode.Text = "PM1001"
                       f.RadButton1.PerformClick()
                       Assert.Empty(Ui.Messages)
                       Assert.Equal({"لایروبی", "بازدید"}, Cells(f.GridDasturat, "column2"))
                       Assert.Equal(2, f.GridImageList.Rows.Count)
                       ClickCell(f.GridDasturat, "لایروبی", MouseButtons.Left)
                       Assert.Equal({"120"}, Cells(f.RadGridView1, "عمق"))
                       Assert.Equal({"1"}, Cells(f.RadGridView1, "رسوب"))
                       ClickCell(f.GridDasturat, "بازدید", MouseButtons.Left)
                       Assert.Equal({"1"}, Cells(f.RadGridView1, "ترک"))
                       ' the photo opens large on a double click
                       Dim shown As Image = Nothing
                       Ui.OnDialog(Of MiveRa.FrmShow_selected_image_Bazres)(Sub(p)
                                                                               shown = p.PictureBox1.BackgroundImage
                                                                               p.Close()
                                                                           End Sub)
                       Application.DoEvents()
                       f.GridImageList.CurrentRow = f.GridImageList.Rows(0)
                       f.GridImageList.Rows(0).IsSelected = True
                       Protected_Call(f.GridImageList, "OnDoubleClick", EventArgs.Empty)
                       Assert.True(shown IsNot Nothing, String.Join("|", Ui.Messages))
                       ' scanned: the tag 04A1B2C3 is PM1005's
                       f.RadDropDownList1.SelectedIndex = 1
                       Assert.Equal("PM1005", f.TxtPMcode.Text)
                       Assert.Equal({"لایروبی"}, Cells(f.GridDasturat, "column2"))
                       ' picked on the map: manhole PM1001
                       Ui.OnDialog(Of MiveRa.FrmEntekhabManhool)(Sub(p)
                                                                     p.BtnSelection.PerformClick()
                                                                     ClickMap(p, 535000, 3950000)
                                                                 End Sub)
                       f.RadDropDownList1.SelectedIndex = 2
                       Assert.Equal("PM1001", f.TxtPMcode.Text)
                       Assert.Equal({"لایروبی", "بازدید"}, Cells(f.GridDasturat, "column2"))
                       ' a second scan reads the tag again
                       f.RadDropDownList1.SelectedIndex = 1
                       Assert.Equal("PM1005", f.TxtPMcode.Text)
                       Assert.Empty(Ui.Messages)
                   Finally
                       File.Delete(tagFile)
                   End Try
                   End Sub)
               End Sub)
    End Sub
End Class
