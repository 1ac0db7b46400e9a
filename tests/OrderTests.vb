Imports System.IO
Imports System.Reflection

''' <summary>
''' Issuing work orders from the ribbon: today's orders, future orders, orders for manholes picked
''' on the map or typed, pipe operations, the general list, open orders and an executor's list.
''' </summary>
Public Class OrderTests
    Implements IClassFixture(Of Database), IDisposable
    Private ReadOnly Db As Database
    Private Shared Executor As Long, Tablet2 As Long, Faaliyat As Long

    Public Sub New(db As Database)
        Me.Db = db
        If db.Query("select * from Gajet_Tbl where Gajet_Title=N'تبلت 2'").Rows.Count = 0 Then
            db.Query("insert into Personal_Tbl (Fname, Lname, Username, Password, Vaziyat, Image_darad, Rahnamaye_ramze_obur, IsLockedOut, FailedPasswordAttemptCount) values (N'مجری', N'یک', N'mojri1', N'pw', 1, 0, N'', 0, 0)")
            db.Query("insert into Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) select Personal_ID, 1, 1 from Personal_Tbl where Username=N'mojri1'")
            db.Query("insert into Gajet_Tbl (Gajet_Title) values (N'تبلت 2')")
            db.Query("insert into Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz) values (N'شستشو', N'10', 1)")
            db.Query("insert into AmaliyatLoole_Tbl (AmaliyatLoole_Title, Code_Hamahangsazi) values (N'ویدئو متری', N'20')")
            For i = 1 To 12
                db.Query("insert into Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID) values (@p0, @p1, 120, 1)", "TAG" & (1000 + i), "PM" & (1000 + i))
            Next
            For Each p In {"2001,PM1001,PM1002", "2002,PM1002,PM1003", "2003,PM1003,PM1004", "2004,PM1004,PM1005"}
                Dim v = p.Split(","c)
                db.Query("insert into JoinPipe_Manhool (OBJECTID, PMcode_Ebteda, PMCode_Enteha) values (@p0, @p1, @p2)", CLng(v(0)), v(1), v(2))
            Next
        End If
        Executor = db.Query("select Profile_ID from Profile_Tbl p join Personal_Tbl s on p.Personal_ID=s.Personal_ID where s.Username=N'mojri1'").Rows(0)(0)
        Tablet2 = db.Query("select Gajet_ID from Gajet_Tbl where Gajet_Title=N'تبلت 2'").Rows(0)(0)
        Faaliyat = db.Query("select Faaliyat_ID from Faaliyat_Tbl where Faaliyate_Title=N'شستشو'").Rows(0)(0)
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs", "ESRI", "sample"))
    End Sub

    ''' <summary>Persian date as the forms write it (yyyy/MM/dd), days from today.</summary>
    Private Shared Function PersianDate(Optional days As Integer = 0) As String
        Dim pc As New Globalization.PersianCalendar, d = Now.Date.AddDays(days)
        Return pc.GetYear(d) & "/" & pc.GetMonth(d).ToString("00") & "/" & pc.GetDayOfMonth(d).ToString("00")
    End Function

    Private Shared LoggedIn As Database

    ''' <summary>The main window (and its ACL's connection) is not left to the next class's database.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(AddressOf Reset_Forms)
        LoggedIn = Nothing
    End Sub

    ''' <summary>The pickers' default instances hold the last choice and the windows they wrote to.</summary>
    Private Shared Sub Reset_Forms()
        MiveRa.My.MyProject.Forms.FrmEntekhabeMojri = Nothing
        MiveRa.My.MyProject.Forms.FrmDastourKarModatdar = Nothing
        MiveRa.My.MyProject.Forms.FrmDaturKar_2 = Nothing
        MiveRa.My.MyProject.Forms.Excel_File_Import = Nothing
        MiveRa.My.MyProject.Forms.FrmBazres = Nothing
    End Sub

    ''' <summary>The main window, logged in as admin on this class's database.</summary>
    Private Function Main() As MiveRa.FrmBazres
        If LoggedIn IsNot Db Then Reset_Forms()
        Dim m = MiveRa.My.MyProject.Forms.FrmBazres
        If LoggedIn IsNot Db Then
            LoggedIn = Db
            Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                                f.TxtUserName.Text = "admin"
                                                f.TxtPassword.Text = "admin"
                                                f.BtnLogin.PerformClick()
                                            End Sub)
            Assert.True(m.Fun_Login())
        End If
        Return m
    End Function

    Private Shared Failure As Exception

    ''' <summary>Ui.OnDialog whose failure closes the open windows and is thrown by Check.</summary>
    Private Shared Sub Handle(Of T As Form)(handler As Action(Of T))
        Ui.OnDialog(Of T)(Sub(f)
                              Try
                                  handler(f)
                              Catch ex As Exception
                                  If Failure Is Nothing Then Failure = New Exception(GetType(T).Name & ": " & ex.Message & " | " & String.Join(" | ", Ui.Messages), ex)
                                  For Each o In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                      If TypeOf o IsNot MiveRa.FrmBazres Then o.Close()
                                  Next
                              End Try
                          End Sub)
    End Sub

    Private Shared Sub Check()
        Dim f = Failure
        Failure = Nothing
        If f IsNot Nothing Then Throw f
    End Sub

    Private Shared Sub Pick(p As Telerik.WinControls.UI.RadDropDownList, value As Long)
        p.SelectedValue = value
        Assert.Equal(value, CLng(p.SelectedValue))
    End Sub

    ''' <summary>Picks the executor and the second tablet in one of the executor pickers and confirms.</summary>
    Private Shared Sub Pick_Executor(personal As Telerik.WinControls.UI.RadDropDownList, gajet As Telerik.WinControls.UI.RadDropDownList, ok As Telerik.WinControls.UI.RadButton)
        Pick(personal, Executor)
        Pick(gajet, Tablet2)
        ok.PerformClick()
    End Sub

    ''' <summary>A user's right click on a grid cell (mouse down and up on it), as the grid gets it.</summary>
    Private Shared Sub Right_Click(grid As Telerik.WinControls.UI.RadGridView, row As Integer, col As Integer)
        Dim table = CType(grid.GetType().GetField("Table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), DataGridView)
        Application.DoEvents()
        ' the rows the grid adds on top (the count summary) come before the data rows
        Dim r = table.GetCellDisplayRectangle(col, row + table.RowCount - grid.Rows.Count, False)
        Assert.False(r.IsEmpty)
        Dim args As New MouseEventArgs(MouseButtons.Right, 1, r.X + 3, r.Y + 3, 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(table, {args})
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(table, {args})
    End Sub

    ''' <summary>A click on an item of the row menu: the menu closes, then the item does its work.</summary>
    Private Shared Sub Menu_Click(item As ToolStripMenuItem)
        CType(item.Owner, ToolStripDropDown).Close()
        Application.DoEvents()
        item.PerformClick()
    End Sub

    ''' <summary>Selects on the map with a circle round a map point, through the form's own polygon selection.</summary>
    Private Shared Sub Select_On_Map(f As Form, x As Double, y As Double, r As Double)
        Dim map = CType(f.GetType().GetProperty("axMapControl1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ESRI.ArcGIS.Controls.AxMapControl)
        Dim c As New ESRI.ArcGIS.Geometry.Point
        c.PutCoords(x, y)
        f.GetType().GetMethod("SelectFeaturesPolygon", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {map.Map, c.Buffer(r)})
    End Sub

    Private Function Orders(pm As String) As DataTable
        Return Db.Query("select * from Dastour_Tbl where PM_Code=@p0 order by ID_Sort", pm)
    End Function

    <Fact>
    Public Sub Map_order_for_two_map_manholes_and_one_typed_reaches_the_executors_list()
        Dim listed As New List(Of String)
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDastourManhoolMap)(
                       Sub(f)
                           Handle(Of MiveRa.FrmEntekhabMojriManhool)(Sub(p) Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1))
                           f.BtnEntekhabeKarmand.PerformClick()
                           Handle(Of MiveRa.FrmEntekhabManhoolAsMap)(
                               Sub(p)
                                   Select_On_Map(p, 535050, 3950000, 70)
                                   p.TxtPMCode.Text = "PM1010"
                                   p.BtnAmaliyateManhool_TblInsert.PerformClick()
                                   p.BtnAmaliyateManhoolSabt.PerformClick()
                               End Sub)
                           f.BtnAmaliyateManhool_TblInsert.PerformClick()
                           Assert.Equal(3, f.GridViewAmaliyateManhool_Tbl.Rows.Count)
                           f.BtnAmaliyateLooleSabt.PerformClick()
                           Handle(Of MiveRa.FrmNamayeshDastouratPersonel)(
                               Sub(n)
                                   For Each r In n.GridDasturat.Rows
                                       listed.Add(r.Cells("column6").Value.ToString & "/" & r.Cells("column4").Value.ToString & "/" & r.Cells("column5").Value.ToString & "/" & r.Cells("Tarikhe_Sodour").Value.ToString)
                                   Next
                                   n.Close()
                               End Sub)
                           f.RadButton1.PerformClick()
                           f.Close()
                       End Sub)
                   m.RadButtonElement40.PerformClick()
               End Sub)
        Check()
        Assert.Contains(Ui.Messages, Function(s) s.StartsWith("3 "))
        Assert.Equal({"PM1001", "PM1002", "PM1010"}.Select(Function(pm) pm & "/مجری یک/تبلت 2/" & PersianDate()), listed.OrderBy(Function(s) s))
        For Each pm In {"PM1001", "PM1002", "PM1010"}
            Dim o = Orders(pm).Rows(0)
            Assert.Equal(Executor, CLng(o("Profile_ID")))
            Assert.Equal(Tablet2, CLng(o("Gajet_ID")))
            Assert.Equal(PersianDate(), o("Tarikhe_Sodour"))
            Assert.Equal("TAG" & pm.Substring(2), o("Vista_Tag"))
            Assert.Equal(1, CInt(o("Vaziyat")))
        Next
        Assert.Equal(1, Db.Query("select * from Molahezat_Tbl where Profile_ID=@p0 and Gajet_ID=@p1 and Tarikhe_Sodour=@p2", Executor, Tablet2, PersianDate()).Rows.Count)
    End Sub

    <Fact>
    Public Sub Todays_order_from_a_typed_code_with_its_day_settings()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDaturKar_2)(
                       Sub(f)
                           Handle(Of MiveRa.FrmEntekhabeMojri)(Sub(p) Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1))
                           f.BtnEntekhabeKarmand.PerformClick()
                           Pick(f.DrpFaaliyat, Faaliyat)
                           f.TxtPMcode.Text = "PM1003"
                           Dim before = f.GridDasturat.Rows.Count
                           f.BtnAdd_DastureAmal.PerformClick()
                           Assert.Equal(before + 1, f.GridDasturat.Rows.Count)
                           f.Chk_BetartibAnjamShavad.Checked = True
                           f.BtnUpdateMolahezat.PerformClick()
                           f.Close()
                       End Sub)
                   m.RadButtonElement5.PerformClick()
               End Sub)
        Check()
        Dim o = Orders("PM1003").Rows(0)
        Assert.Equal(Executor, CLng(o("Profile_ID")))
        Assert.Equal(Tablet2, CLng(o("Gajet_ID")))
        Assert.Equal(Faaliyat, CLng(o("Faaliyat_ID")))
        Assert.Equal(PersianDate(), o("Tarikhe_Sodour"))
        Assert.Equal("TAG1003", o("Vista_Tag"))
        Dim mol = Db.Query("select * from Molahezat_Tbl where Profile_ID=@p0 and Gajet_ID=@p1 and Tarikhe_Sodour=@p2", Executor, Tablet2, PersianDate())
        Assert.True(CBool(mol.Rows(0)("Bayad_Poshte_Sareham_Ejrashavad")))
    End Sub

    ''' <summary>The tablet the picker shows first, left as it is, is the order's tablet (here the
    ''' second tablet, while the first is gone).</summary>
    <Fact>
    Public Sub Tablet_left_as_shown_first_is_the_orders_tablet()
        Db.Query("delete from Gajet_Tbl where Gajet_ID=1")
        Try
            Ui.Run(Sub()
                       Ui.Reset()
                       Dim m = Main()
                       MiveRa.My.MyProject.Forms.FrmEntekhabeMojri = Nothing
                       Handle(Of MiveRa.FrmDaturKar_2)(
                           Sub(f)
                               Handle(Of MiveRa.FrmEntekhabeMojri)(Sub(p)
                                                                       Pick(p.DrpPersonal, Executor)
                                                                       p.RadButton1.PerformClick()
                                                                   End Sub)
                               f.BtnEntekhabeKarmand.PerformClick()
                               Pick(f.DrpFaaliyat, Faaliyat)
                               f.TxtPMcode.Text = "PM1005"
                               f.BtnAdd_DastureAmal.PerformClick()
                               f.Close()
                           End Sub)
                       m.RadButtonElement5.PerformClick()
                   End Sub)
        Finally
            Db.Query("insert into Gajet_Tbl (Gajet_ID, Gajet_Title) values (1, N'تبلت 1')")
        End Try
        Check()
        Assert.Equal(Tablet2, CLng(Orders("PM1005").Rows(0)("Gajet_ID")))
    End Sub

    <Fact>
    Public Sub Future_order_is_issued_for_the_chosen_day_and_a_past_day_is_refused()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDastourKarModatdar)(
                       Sub(f)
                           Handle(Of MiveRa.FrmEntekhabeMojri)(
                               Sub(p)
                                   p.MaskedTextBox1.Text = PersianDate(-1)
                                   p.RadButton1.PerformClick()
                                   p.MaskedTextBox1.Text = PersianDate(3)
                                   Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1)
                               End Sub)
                           f.BtnEntekhabeKarmand.PerformClick()
                           Pick(f.DrpFaaliyat, Faaliyat)
                           f.TxtPMcode.Text = "PM1006"
                           f.BtnAdd_DastureAmal.PerformClick()
                           Assert.Equal(1, f.GridDasturat.Rows.Count)
                           f.Chk_EjazeyeSodourDarad.Checked = True
                           f.BtnUpdateMolahezat.PerformClick()
                           f.Close()
                       End Sub)
                   m.RadButtonElement38.PerformClick()
               End Sub)
        Check()
        Assert.Contains(Ui.Messages, Function(s) s.StartsWith("تاریخ قبل از تاریخ روز"))
        Dim o = Orders("PM1006").Rows(0)
        Assert.Equal(PersianDate(3), o("Tarikhe_Sodour"))
        Assert.Equal(Tablet2, CLng(o("Gajet_ID")))
        Dim mol = Db.Query("select * from Molahezat_Tbl where Profile_ID=@p0 and Tarikhe_Sodour=@p1", Executor, PersianDate(3))
        Assert.True(CBool(mol.Rows(0)("Ejaze_Ejafekardan_darad")))
    End Sub

    <Fact>
    Public Sub Pipe_operation_for_pipes_picked_on_the_map_and_typed()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmAmaliyateLooleSabt)(
                       Sub(f)
                           Handle(Of MiveRa.FrmEntekhabMojriloole)(Sub(p) Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1))
                           f.BtnEntekhabeKarmand.PerformClick()
                           Handle(Of MiveRa.FrmEntekhabeLoole)(
                               Sub(p)
                                   Select_On_Map(p, 535050, 3950000, 20)
                                   p.TxtPMCodeEbteda.Text = "PM1004"
                                   p.TxtPMCodeEnteha.Text = "PM1003"
                                   p.BtnAmaliyateLoole_TblInsert.PerformClick()
                                   p.BtnAmaliyateLooleSabt.PerformClick()
                               End Sub)
                           f.BtnAmaliyateLoole_TblInsert.PerformClick()
                           f.TxtAmaliyateLoole_Tozih.Text = "آزمون"
                           f.BtnAmaliyateLooleSabt.PerformClick()
                           f.Close()
                       End Sub)
                   m.RadButtonElement33.PerformClick()
               End Sub)
        Check()
        Dim rows = Db.Query("select * from AmaliyatLooleSabt_Tbl order by PM_Ebteda")
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("PM1001", rows.Rows(0)("PM_Ebteda"))
        Assert.Equal("PM1003", rows.Rows(1)("PM_Ebteda"))
        Assert.Equal(PersianDate(), rows.Rows(0)("Tarikh"))
        Assert.Equal(Executor, CLng(rows.Rows(0)("Sader_Konande_Personal_ID")))
    End Sub
    ''' <summary>An order as a form issued it, for the list windows to show.</summary>
    Private Function Seed_Order(pm As String, day As String, vaziyat As Integer) As Guid
        Dim id = Guid.NewGuid()
        Db.Query("insert into Dastour_Tbl (Dastour_ID, Faaliyat_ID, Sader_Konande_Personal_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID, Noe_Dastour, PM_Code, Vista_Tag, Vaziyat) values (@p0, @p1, 1, @p2, @p3, '9:5', @p4, 1, @p5, @p6, @p7)",
                 id, Faaliyat, Executor, day, Tablet2, pm, "TAG" & pm.Substring(2), vaziyat)
        Return id
    End Function

    Private Shared Function Row_Of(grid As Telerik.WinControls.UI.RadGridView, pm As String) As Integer
        For i = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells(6).Value.ToString = pm Then Return i
        Next
        Throw New Exception(pm & " is not listed")
    End Function

    <Fact>
    Public Sub General_list_deletes_through_its_row_menu_and_re_issues_an_order()
        Dim kept = Seed_Order("PM1007", PersianDate(10), 1)
        Seed_Order("PM1008", PersianDate(11), 1)
        Seed_Order("PM1009", PersianDate(11), 2)
        Dim shown As Integer
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDasturKar_Koli)(
                       Sub(f)
                           f.MaskedTextBox1.Text = PersianDate(10)
                           f.MaskedTextBox2.Text = PersianDate(11)
                           f.BtnShow.PerformClick()
                           shown = f.GridDasturat.Rows.Count
                           Right_Click(f.GridDasturat, Row_Of(f.GridDasturat, "PM1007"), 6)
                           Menu_Click(f.DeleteDastourToolStripMenuItem)
                           Right_Click(f.GridDasturat, Row_Of(f.GridDasturat, "PM1008"), 6)
                           Menu_Click(f.DeleteDastourToolStripMenuItem)
                           Handle(Of MiveRa.FrmDastourManhoolMap)(
                               Sub(d)
                                   Handle(Of MiveRa.FrmEntekhabMojriManhool)(Sub(p) Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1))
                                   d.BtnEntekhabeKarmand.PerformClick()
                                   Assert.Equal(1, d.GridViewAmaliyateManhool_Tbl.Rows.Count)
                                   d.BtnAmaliyateLooleSabt.PerformClick()
                                   d.Close()
                               End Sub)
                           Right_Click(f.GridDasturat, Row_Of(f.GridDasturat, "PM1008"), 6)
                           Menu_Click(f.ToolStripMenuItem02)
                           f.Close()
                       End Sub)
                   m.RadButtonElement14.PerformClick()
               End Sub)
        Check()
        Assert.Equal(3, shown)
        Assert.Equal(0, Orders("PM1007").Rows.Count)
        Assert.Contains("این دستور امکان حذف ندارد", Ui.Messages)
        Dim again = Orders("PM1008")
        Assert.Equal(2, again.Rows.Count)
        Assert.Equal(PersianDate(), again.Rows(1)("Tarikhe_Sodour"))
        Assert.Equal(1, CInt(again.Rows(0)("Vaziyat")))
        Assert.Contains(Ui.Messages, Function(s) s.StartsWith("1 "))
    End Sub

    <Fact>
    Public Sub Open_orders_are_re_issued_and_the_old_order_is_closed()
        Dim old = Seed_Order("PM1011", PersianDate(12), 1)
        Dim archive = Guid.NewGuid()
        Db.Query("insert into Tbl_Join_Dastour (Archive_ID, Dastour_ID) values (@p0, @p1)", archive, old)
        Seed_Order("PM1012", PersianDate(12), 2)
        Dim shown As Integer
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDastooratAnjamNashode)(
                       Sub(f)
                           f.MaskedTextBox1.Text = PersianDate(12)
                           f.MaskedTextBox2.Text = PersianDate(12)
                           f.BtnShow.PerformClick()
                           shown = f.GridDasturat.Rows.Count
                           Handle(Of MiveRa.FrmDastourManhoolMap)(
                               Sub(d)
                                   Handle(Of MiveRa.FrmEntekhabMojriManhool)(Sub(p) Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1))
                                   d.BtnEntekhabeKarmand.PerformClick()
                                   d.BtnAmaliyateLooleSabt.PerformClick()
                                   d.Close()
                               End Sub)
                           Right_Click(f.GridDasturat, Row_Of(f.GridDasturat, "PM1011"), 6)
                           Menu_Click(f.ToolStripMenuItem02)
                           f.Close()
                       End Sub)
                   m.RadButtonElement37.PerformClick()
               End Sub)
        Check()
        Assert.Equal(1, shown)
        Dim rows = Orders("PM1011")
        Assert.Equal(3, CInt(rows.Rows(0)("Vaziyat")))
        Assert.Equal(1, CInt(rows.Rows(1)("Vaziyat")))
        Assert.Equal(Tablet2, CLng(rows.Rows(1)("Gajet_ID")))
        Assert.Equal(rows.Rows(1)("Dastour_ID"), Db.Query("select Dastour_ID from Tbl_Join_Dastour where Archive_ID=@p0", archive).Rows(0)(0))
    End Sub
    <Fact>
    Public Sub Special_order_picks_executor_day_and_activity_then_issues_it()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim m = Main()
                   Handle(Of MiveRa.FrmDastourKarAyandeAsGozaresh)(
                       Sub(p)
                           p.MaskedTextBox1.Text = PersianDate(-2)
                           p.RadButton1.PerformClick()
                           p.MaskedTextBox1.Text = PersianDate(5)
                           Pick(p.DrpFaaliyat, Faaliyat)
                           Pick_Executor(p.DrpPersonal, p.DrpGajet, p.RadButton1)
                       End Sub)
                   Handle(Of MiveRa.FrmDastourKarModatdar)(
                       Sub(f)
                           Assert.Contains("مجری یک", f.RadTextBox1.Text)
                           f.TxtPMcode.Text = "PM1004"
                           f.BtnAdd_DastureAmal.PerformClick()
                           Assert.Equal(1, f.GridDasturat.Rows.Count)
                           ' A code with no tag of its own gets none, not the last order's tag.
                           f.TxtPMcode.Text = "PM9001"
                           f.BtnAdd_DastureAmal.PerformClick()
                           Assert.Equal(2, f.GridDasturat.Rows.Count)
                           f.Close()
                       End Sub)
                   m.RadButtonElement15.PerformClick()
               End Sub)
        Check()
        Assert.Contains(Ui.Messages, Function(s) s.StartsWith("تاریخ قبل از تاریخ روز"))
        Dim o = Orders("PM1004").Rows(0)
        Assert.Equal(PersianDate(5), o("Tarikhe_Sodour"))
        Assert.Equal(Executor, CLng(o("Profile_ID")))
        Assert.Equal(Tablet2, CLng(o("Gajet_ID")))
        Assert.Equal(Faaliyat, CLng(o("Faaliyat_ID")))
        Assert.Equal("", Orders("PM9001").Rows(0)("Vista_Tag"))
    End Sub
End Class
