Imports System.IO
Imports System.Reflection

''' <summary>
''' Work orders, execute and review: the executor's day screen FrmMojri (tag scan or missing tag),
''' the checklist FrmSampashi_Shostesho with its photos, and the review windows over what it saved.
''' </summary>
Public Class ExecuteTests
    Implements IClassFixture(Of Database)

    Private ReadOnly db As Database
    Private Shared ReadOnly Files As String = Path.Combine(Path.GetTempPath(), "mivera-execute-files-" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly TagFile As String = Path.Combine(Path.GetTempPath(), "mivera-execute-tag-" & Guid.NewGuid().ToString("N") & ".txt")
    Private Const Saved As String = "اطلاعات با موفقیت در بانک اطلاعاتی ثبت شد"

    Public Sub New(db As Database)
        Me.db = db
        Prepare()
    End Sub

    Friend Shared Sub Prepare()
        ' What sits beside the program on a tablet: the photo folder Temp and the tablet template
        ' database (Jet cannot open it under Mono; the form only copies it).
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Temp"))
        If Not File.Exists(Path.Combine(Application.StartupPath, "exportvista.mdb")) Then File.WriteAllBytes(Path.Combine(Application.StartupPath, "exportvista.mdb"), New Byte() {})
        Directory.CreateDirectory(Path.Combine(Files, "Files"))
        SaveSetting("Vista_proj_1", "MySettings", "PathFile", Files)
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs", "ESRI", "sample"))
        SaveSetting("Vista_proj_1", "MySettings", "ModelReader", "1")
        SaveSetting("Vista_proj_1", "MySettings", "RFID_portname", "1")
        SaveSetting("Vista_proj_1", "MySettings", "Device_id", "0")
        Environment.SetEnvironmentVariable("MIVERA_RFID_TAG_FILE", TagFile)
        If File.Exists(TagFile) Then File.Delete(TagFile)
    End Sub

    ''' <summary>Logs in as the admin (profile 1) and runs the body on the main window, which is then
    ''' disposed: its ACL keeps this class's server.</summary>
    Private Shared Sub As_Admin(body As Action(Of MiveRa.FrmBazres))
        Ui.Run(Sub()
                   Ui.Reset()
                   MiveRa.My.MyProject.Forms.FrmBazres = Nothing
                   Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                                       f.TxtUserName.Text = "admin"
                                                       f.TxtPassword.Text = "admin"
                                                       f.BtnLogin.PerformClick()
                                                   End Sub)
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Try
                       Assert.True(main.Fun_Login())
                       body(main)
                   Finally
                       main.Dispose()
                   End Try
               End Sub)
    End Sub

    ''' <summary>An activity with two sections (check box and two radio buttons; a text box), and
    ''' today's order of it for the admin's profile on a manhole of the sample map.</summary>
    Private Function Order(title As String, photos As Integer, pm As String, tag As String) As Guid
        Dim faaliyat = CLng(db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Tedade_Akse_Morede_niyaz) VALUES (@p0, @p1); SELECT CAST(SCOPE_IDENTITY() AS bigint)", title, photos).Rows(0)(0))
        Dim b1 = CLng(db.Query("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES (@p0, @p1); SELECT CAST(SCOPE_IDENTITY() AS bigint)", "وضعیت منهول", faaliyat).Rows(0)(0))
        Dim b2 = CLng(db.Query("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES (@p0, @p1); SELECT CAST(SCOPE_IDENTITY() AS bigint)", "توضیحات", faaliyat).Rows(0)(0))
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Has_default_Value) VALUES (@p0, N'تمیز شد', 1, 0), (@p0, N'سالم', 2, 1), (@p0, N'شکسته', 2, 0), (@p1, N'عمق', 3, 0)", b1, b2)
        Dim id = Guid.NewGuid()
        db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID, PM_Code, Vista_Tag, Vaziyat, Mane_Darad, Code_Mane_ID) VALUES (@p0, @p1, 1, @p2, '08:00', 1, @p3, @p4, 1, 0, 0)",
                 id, faaliyat, MiveRa.ClsDif_min.Create_Date(), pm, tag)
        Return id
    End Function

    Private Function Field(title As String) As Long
        Return CLng(db.Query("SELECT Faaliyat_Fields_ID FROM Faaliyat_Fields_Tbl WHERE Field = @p0 ORDER BY Faaliyat_Fields_ID DESC", title).Rows(0)(0))
    End Function

    Private Shared Function Control_Of(f As Control, name As String) As Control
        Return f.Controls.Find(name, True).First()
    End Function

    ''' <summary>A user's double click on a grid, or a click on one of its cells.</summary>
    Private Shared Sub Double_Click(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub Cell_Click(g As Telerik.WinControls.UI.RadGridView, row As Integer)
        g.CurrentRow = g.Rows(row)
        Dim h = CType(GetType(Telerik.WinControls.UI.RadGridView).GetField("CellClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(g), [Delegate])
        h.DynamicInvoke(g, New Telerik.WinControls.UI.GridViewCellEventArgs(g.Rows(row), g.Columns(0)))
    End Sub

    ''' <summary>The checklist does its work in Load and shows its messages there, so the test
    ''' fills it once it is shown: FrmMojri opens the default instance made here.</summary>
    Private Shared Failure As Exception

    Private Shared Sub Checklist(fill As Action(Of MiveRa.FrmSampashi_Shostesho))
        Dim f = MiveRa.My.MyProject.Forms.FrmSampashi_Shostesho
        AddHandler f.Shown, Sub() f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Try
                                                                         fill(f)
                                                                     Catch ex As Exception
                                                                         ' The window refuses to close unsaved; the test ends it and fails.
                                                                         Failure = ex
                                                                         f.Dispose()
                                                                     End Try
                                                                 End Sub))
    End Sub

    ''' <summary>An order executed yesterday's way: the executor's record (Type 0) with answers
    ''' (depth 80) and one photo in the photo folder.</summary>
    Private Function Executed(title As String, pm As String) As Guid()
        Dim dastour = Order(title, 1, pm, "11223344")
        db.Query("UPDATE Dastour_Tbl SET Vaziyat = 2 WHERE Dastour_ID = @p0", dastour)
        Dim archive = Record(dastour, 0, "80")
        Dim photo = Guid.NewGuid()
        db.Query("INSERT INTO File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID, Archive_ID, Exten, ID) VALUES (@p0, @p1, '.jpg', 1)", photo, archive)
        Using b As New System.Drawing.Bitmap(320, 240)
            System.Drawing.Graphics.FromImage(b).Clear(System.Drawing.Color.SteelBlue)
            b.Save(Path.Combine(Files, "Files", photo.ToString() & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return {dastour, archive}
    End Function

    ''' <summary>A record of the order (Type 0 executor, 1 inspector) answering every field of its
    ''' activity: check boxes 1, "شکسته" 0, the depth as given.</summary>
    Private Function Record(dastour As Guid, type As Integer, depth As String) As Guid
        Dim archive = Guid.NewGuid()
        db.Query("INSERT INTO Archive_Tbl (Archive_ID, Dastour_ID, Tarikhe_Ejra_Start, Tarikhe_Ejra_End, Saate_Ejra_Start, Saate_Ejra_End, Zamane_sarf_Shode_be_Daghighe, Zamane_sarf_Shode_Koli, Vaziyat, Mane_Darad, Code_Mane_ID, Type) VALUES (@p0, @p1, @p2, @p2, '09:00', '09:20', 20, '0:20', 1, 0, 1, @p3)",
                 archive, dastour, MiveRa.ClsDif_min.Create_Date(), type = 1)
        db.Query("INSERT INTO Field_Value_Tbl (Faaliyat_Fields_ID, Archive_ID, Value) SELECT f.Faaliyat_Fields_ID, @p0, CASE f.Field WHEN N'عمق' THEN @p2 WHEN N'شکسته' THEN N'0' ELSE N'1' END FROM Faaliyat_Fields_Tbl f INNER JOIN Bakhsh_Tbl b ON b.Bakhsh_ID = f.Bakhsh INNER JOIN Dastour_Tbl d ON d.Faaliyat_ID = b.Faaliyat_ID WHERE d.Dastour_ID = @p1",
                 archive, dastour, depth)
        Return archive
    End Function

    Private Shared Function Map_Of(f As Form) As ESRI.ArcGIS.Carto.IMap
        Return CType(f.GetType().GetProperty("axMapControl1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ESRI.ArcGIS.Controls.AxMapControl).Map
    End Function

    Private Shared Function Row_Of(g As Telerik.WinControls.UI.RadGridView, dastour As Guid) As Telerik.WinControls.UI.GridViewRowInfo
        Return g.Rows.First(Function(r) r.Cells("Dastour_ID").Value.Equals(dastour))
    End Function

    Private Shared Sub Shot(f As Control, name As String)
        Dim dir = Environment.GetEnvironmentVariable("MIVERA_SHOTS")
        If String.IsNullOrEmpty(dir) Then Return
        f.Refresh()
        Application.DoEvents()
        Process.Start("import", "-window root """ & Path.Combine(dir, name & ".png") & """").WaitForExit()
    End Sub

    ''' <summary>The executor scans the manhole's tag from the day screen; the checklist opens with
    ''' its sections, takes answers and a photo, and saves them to the database and the photo folder.</summary>
    <Fact>
    Public Sub Tag_scan_opens_the_checklist_and_saves_answers_and_photo()
        Dim dastour = Order("شستشو منهول", 1, "PM1003", "04A1B2C3")
        File.WriteAllText(TagFile, "UID=04A1B2C3" & vbLf)
        Failure = Nothing
        Dim sections As New List(Of String)
        Dim thumbs As Integer = -1
        Dim viewed As Boolean = False, defaultChecked As Boolean = False
        ' A photo left in Temp by an earlier record: the scan empties the folder first.
        Dim stale = Path.Combine(Application.StartupPath, "Temp", "stale.jpg")
        File.WriteAllBytes(stale, {1})
        Try
            As_Admin(Sub(main)
                       Checklist(
                           Sub(f)
                               For Each g In f.Panel2.Controls.OfType(Of Telerik.WinControls.UI.RadGroupBox)().Where(Function(x) x.Name.StartsWith("GRP"))
                                   sections.Add(g.Text)
                               Next
                               defaultChecked = CType(Control_Of(f, "CTL" & Field("سالم")), RadioButton).Checked
                               CType(Control_Of(f, "CTL" & Field("تمیز شد")), CheckBox).Checked = True
                               CType(Control_Of(f, "CTL" & Field("شکسته")), RadioButton).Checked = True
                               Control_Of(f, "CTL" & Field("عمق")).Text = "120"
                               Ui.OnDialog(Of MiveRa.FrmCamera)(Sub(c)
                                                                    Ui.WaitFor(Function() c.BtnSaveImage.Enabled)
                                                                    c.BtnSaveImage.PerformClick()
                                                                End Sub)
                               f.BtnShowCamera.PerformClick()
                               thumbs = f.Panel1.Controls.Count
                               Ui.OnDialog(Of MiveRa.FrmShow_SelectedImage)(Sub(s)
                                                                                Try
                                                                                    Ui.WaitFor(Function() s.PictureBox1.BackgroundImage IsNot Nothing, 5)
                                                                                    viewed = True
                                                                                Catch ex As TimeoutException
                                                                                End Try
                                                                                s.Close()
                                                                            End Sub)
                               GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Panel1.Controls(0), New Object() {EventArgs.Empty})
                               Shot(f, "checklist")
                               f.BtnSave.PerformClick()
                           End Sub)
                       Ui.OnDialog(Of MiveRa.FrmMojri)(Sub(m)
                                                           m.RadButton3.PerformClick()
                                                           m.Close()
                                                       End Sub)
                       main.RadButtonElement8.PerformClick()
                   End Sub)
        Finally
            File.Delete(TagFile)
        End Try

        Assert.Null(Failure)
        Assert.False(File.Exists(stale))
        Assert.True(defaultChecked)
        Assert.Equal({"وضعیت منهول", "توضیحات"}, sections.ToArray())
        Assert.Equal(1, thumbs)
        Assert.True(viewed, String.Join("|", Ui.Messages))
        Assert.Contains(Saved, Ui.Messages)
        Assert.Equal(2, CInt(db.Query("SELECT Vaziyat FROM Dastour_Tbl WHERE Dastour_ID = @p0", dastour).Rows(0)(0)))
        Dim archive = db.Query("SELECT Archive_ID, Tarikhe_Ejra_End, Type, Vaziyat FROM Archive_Tbl WHERE Dastour_ID = @p0", dastour)
        Assert.Equal(1, archive.Rows.Count)
        Assert.Equal(MiveRa.ClsDif_min.Create_Date(), archive.Rows(0)("Tarikhe_Ejra_End").ToString())
        Assert.False(CBool(archive.Rows(0)("Type")))
        Assert.Equal(2, CInt(archive.Rows(0)("Vaziyat")))
        Dim a = CType(archive.Rows(0)("Archive_ID"), Guid)
        Dim answers = db.Query("SELECT f.Field, v.Value FROM Field_Value_Tbl v JOIN Faaliyat_Fields_Tbl f ON f.Faaliyat_Fields_ID = v.Faaliyat_Fields_ID WHERE v.Archive_ID = @p0 ORDER BY f.Faaliyat_Fields_ID", a)
        Assert.Equal({"تمیز شد=1", "سالم=0", "شکسته=1", "عمق=120"}, answers.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & "=" & r(1).ToString()).ToArray())
        Dim photos = db.Query("SELECT File_Sampashi_Shostesho_ID FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID = @p0", a)
        Assert.Equal(1, photos.Rows.Count)
        Assert.True(File.Exists(Path.Combine(Files, "Files", photos.Rows(0)(0).ToString() & ".jpg")))
    End Sub

    ''' <summary>Without a tag the executor picks an obstacle code; the order and its record keep it.</summary>
    <Fact>
    Public Sub Missing_tag_records_the_obstacle_code()
        Dim dastour = Order("لایروبی", 0, "PM1005", "0A0B0C0D")
        Dim code = CLng(db.Query("INSERT INTO Code_Mane_Tbl (Mane_Title, Code_Hamahangsazi, Bazdar, Vazn, Nomre) VALUES (N'درب منهول قفل است', N'7', 0, 0, 0); SELECT CAST(SCOPE_IDENTITY() AS bigint)").Rows(0)(0))
        As_Admin(Sub(main)
                   Ui.OnDialog(Of MiveRa.FrmScan_Tag)(Sub(s) s.BtnFaghedeTag.PerformClick())
                   Ui.OnDialog(Of MiveRa.FormEntekhabCodeMane)(Sub(c)
                                                                   c.DrpCodeMane.SelectedValue = code
                                                                   c.BtnLogin.PerformClick()
                                                               End Sub)
                   Failure = Nothing
                   Checklist(Sub(f) f.BtnSave.PerformClick())
                   Ui.OnDialog(Of MiveRa.FrmMojri)(Sub(m)
                                                       m.GridDasturat.CurrentRow = m.GridDasturat.Rows.First(Function(r) r.Cells("Dastour_ID").Value.Equals(dastour))
                                                       m.RadButton3.PerformClick()
                                                       m.Close()
                                                   End Sub)
                   main.RadButtonElement8.PerformClick()
               End Sub)
        Assert.Null(Failure)
        Assert.Contains(Saved, Ui.Messages)
        Dim d = db.Query("SELECT Vaziyat, Mane_Darad, Code_Mane_ID FROM Dastour_Tbl WHERE Dastour_ID = @p0", dastour).Rows(0)
        Assert.Equal({"2", "True", code.ToString()}, {d(0).ToString(), d(1).ToString(), d(2).ToString()})
        Dim a = db.Query("SELECT Mane_Darad, Code_Mane_ID FROM Archive_Tbl WHERE Dastour_ID = @p0", dastour).Rows(0)
        Assert.Equal({"True", code.ToString()}, {a(0).ToString(), a(1).ToString()})
    End Sub
    ''' <summary>View orders: the executed orders of the dates, shown on the map; a double click shows
    ''' the record's photos and its manhole.</summary>
    <Fact>
    Public Sub View_orders_lists_executed_orders_and_opens_their_photos()
        Dim ids = Executed("شستشو شبکه", "PM1007")
        Dim listed As Boolean = False, onMap As Integer = -1, photos As Integer = -1, large As Boolean = False, located As Integer = -1
        As_Admin(Sub(main)
                     Ui.OnDialog(Of MiveRa.FrmAdmin_Dastur)(
                         Sub(d)
                             Dim row = Row_Of(d.GridDasturat, ids(0))
                             listed = row.Cells("PM_Code").Value.ToString() = "PM1007" AndAlso row.Cells("Archive_ID").Value.Equals(ids(1))
                             d.GridDasturat.CurrentRow = row
                             d.BtnShowAllPoint.PerformClick()
                             onMap = Map_Of(d).SelectionCount
                             Ui.OnDialog(Of MiveRa.FrmShow_Selected_Archive_Info_bazres)(Sub(v)
                                                                                            photos = v.Panel1.Controls.Count
                                                                                            large = v.PictureBox1.BackgroundImage IsNot Nothing
                                                                                            located = Map_Of(v).SelectionCount
                                                                                            Shot(v, "review")
                                                                                            v.Close()
                                                                                        End Sub)
                             Double_Click(d.GridDasturat)
                             d.Close()
                         End Sub)
                     main.RadButtonElement6.PerformClick()
                 End Sub)
        Assert.Empty(Ui.Messages)
        Assert.True(listed)
        Assert.Equal(1, onMap)
        Assert.Equal(1, photos)
        Assert.True(large)
        Assert.Equal(1, located)
    End Sub

    ''' <summary>Field check: from the executed orders the inspector opens the executor's checklist
    ''' filled with the executor's answers and photos, corrects it and saves an inspector record.</summary>
    <Fact>
    Public Sub Field_check_prefills_the_executor_answers_and_saves_the_inspector_record()
        Dim ids = Executed("سمپاشی", "PM1008")
        Dim sections As Integer = -1, depth As String = Nothing, photos As Integer = -1
        Dim stale = Path.Combine(Application.StartupPath, "Temp", "stale.jpg")
        File.WriteAllBytes(stale, {1})
        As_Admin(Sub(main)
                     Ui.OnDialog(Of MiveRa.FrmAdmin_Dastur)(
                         Sub(d)
                             d.GridDasturat.CurrentRow = Row_Of(d.GridDasturat, ids(0))
                             Ui.OnDialog(Of MiveRa.FrmAdminKontrolMeydani_info)(Sub(k)
                                                                                   sections = k.Panel_Mojri.Controls.Cast(Of Control)().Count(Function(c) c.Name.StartsWith("GRP"))
                                                                                   depth = Control_Of(k, "CTL" & Field("عمق")).Text
                                                                                   photos = k.Panel_mojri_image.Controls.Count
                                                                                   Control_Of(k, "CTL" & Field("عمق")).Text = "95"
                                                                                   Ui.OnDialog(Of MiveRa.FrmCamera)(Sub(c) c.BtnSaveImage.PerformClick())
                                                                                   k.BtnShowCamera.PerformClick()
                                                                                   Shot(k, "fieldcheck")
                                                                                   k.BtnSave.PerformClick()
                                                                               End Sub)
                             Double_Click(d.GridDasturat)
                             d.Close()
                         End Sub)
                     main.RadButtonElement10.PerformClick()
                 End Sub)
        Assert.Contains(Saved, Ui.Messages)
        Assert.False(File.Exists(stale))
        Assert.Equal(2, sections)
        Assert.Equal("80", depth)
        Assert.Equal(1, photos)
        Dim nazer = db.Query("SELECT a.Archive_ID, a.Vaziyat, v.Value FROM Archive_Tbl a INNER JOIN Field_Value_Tbl v ON v.Archive_ID = a.Archive_ID WHERE a.Dastour_ID = @p0 AND a.Type = 1 AND v.Faaliyat_Fields_ID = @p1", ids(0), Field("عمق"))
        Assert.Equal(1, nazer.Rows.Count)
        Assert.Equal("95", nazer.Rows(0)("Value").ToString())
        Assert.Equal(2, CInt(nazer.Rows(0)("Vaziyat")))
        Dim photo = db.Query("SELECT File_Sampashi_Shostesho_ID FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID = @p0", nazer.Rows(0)("Archive_ID"))
        Assert.Equal(1, photo.Rows.Count)
        Assert.True(File.Exists(Path.Combine(Files, "Files", photo.Rows(0)(0).ToString() & ".jpg")))
    End Sub

    ''' <summary>Review: the inspector's records of an activity, and beside the chosen one the
    ''' executor's record of the same order.</summary>
    <Fact>
    Public Sub Review_sets_the_inspector_record_beside_the_executor_record()
        Dim ids = Executed("بازدید", "PM1009")
        Record(ids(0), 1, "95")
        Dim faaliyat = CLng(db.Query("SELECT Faaliyat_ID FROM Dastour_Tbl WHERE Dastour_ID = @p0", ids(0)).Rows(0)(0))
        Dim nazer As String = Nothing, karmand As String = Nothing, rows As Integer = -1
        As_Admin(Sub(main)
                     Ui.OnDialog(Of MiveRa.FrmBarrsi_Sourt_Vaziyat)(
                         Sub(b)
                             b.DrpFaaliyat.SelectedValue = faaliyat
                             b.BtnShow.PerformClick()
                             rows = b.GridBazrea.Rows.Count
                             nazer = b.GridBazrea.Rows(0).Cells("عمق").Value.ToString()
                             Cell_Click(b.GridBazrea, 0)
                             karmand = b.GridKarmand.Rows(0).Cells("عمق").Value.ToString()
                             Shot(b, "review_inspector")
                             b.Close()
                         End Sub)
                     main.RadButtonElement9.PerformClick()
                 End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal(1, rows)
        Assert.Equal("95", nazer)
        Assert.Equal("80", karmand)
    End Sub
End Class

''' <summary>The spraying/washing record viewer FrmSampashi_Shostesho_show_info, which nothing in the
''' program opens: shown as a caller would, with the executor's record. Its sections are the fixed
''' sections 1 to 3, so it has a database of its own.</summary>
Public Class ExecuteShowInfoTests
    Implements IClassFixture(Of Database)

    Private ReadOnly db As Database

    Public Sub New(db As Database)
        Me.db = db
        ExecuteTests.Prepare()
    End Sub

    <Fact>
    Public Sub Show_info_shows_the_executor_record_read_only_with_its_photo()
        Dim files = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Dim f1 = CLng(db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Tedade_Akse_Morede_niyaz) VALUES (N'سم پاشی', 1); SELECT CAST(SCOPE_IDENTITY() AS bigint)").Rows(0)(0))
        db.Query("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES (N'وضعیت شبکه', @p0), (N'وضعیت منهول', @p0), (N'وضعیت انشعاب', @p0)", f1)
        db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Has_default_Value) VALUES (1, N'رسوب', 1, 0), (2, N'سالم', 2, 0), (2, N'شکسته', 2, 0), (3, N'نشت', 1, 0)")
        Dim dastour = Guid.NewGuid(), archive = Guid.NewGuid(), photo = Guid.NewGuid()
        db.Query("INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Profile_ID, Tarikhe_Sodour, PM_Code, Vista_Tag, Vaziyat) VALUES (@p0, @p1, 1, @p2, 'PM1010', '55667788', 2)", dastour, f1, MiveRa.ClsDif_min.Create_Date())
        db.Query("INSERT INTO Archive_Tbl (Archive_ID, Dastour_ID, Tarikhe_Ejra_End, Vaziyat, Mane_Darad, Code_Mane_ID, Type) VALUES (@p0, @p1, @p2, 1, 0, 1, 0)", archive, dastour, MiveRa.ClsDif_min.Create_Date())
        db.Query("INSERT INTO Field_Value_Tbl (Faaliyat_Fields_ID, Archive_ID, Value) VALUES (1, @p0, N'1'), (2, @p0, N'0'), (3, @p0, N'1'), (4, @p0, N'0')", archive)
        db.Query("INSERT INTO File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID, Archive_ID, Exten, ID) VALUES (@p0, @p1, '.jpg', 1)", photo, archive)
        Using b As New System.Drawing.Bitmap(320, 240)
            b.Save(Path.Combine(files, "Files", photo.ToString() & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim shown As New List(Of String)
        Dim photos As Integer = -1, large As Boolean = False
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmSampashi_Shostesho_show_info)(
                       Sub(f)
                           For Each g In {f.Group1, f.Group2, f.Group3}
                               For Each c In g.Controls.OfType(Of ButtonBase)()
                                   Dim isOn = If(TypeOf c Is CheckBox, CType(c, CheckBox).Checked, CType(c, RadioButton).Checked)
                                   shown.Add(c.Text & "=" & If(isOn, "1", "0") & If(c.Enabled, " editable", ""))
                               Next
                           Next
                           photos = f.Panel1.Controls.Count
                           large = f.PictureBox1.BackgroundImage IsNot Nothing
                           f.Close()
                       End Sub)
                   Dim v = MiveRa.My.MyProject.Forms.FrmSampashi_Shostesho_show_info
                   v.Karmand_Archive_ID = archive
                   v.ShowDialog()
                   v.Dispose()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"رسوب=1", "سالم=0", "شکسته=1", "نشت=0"}, shown.ToArray())
        Assert.Equal(1, photos)
        Assert.True(large)
    End Sub

    ''' <summary>The inspector saves a record with a photo, then another record without one: the
    ''' second does not take the first one's photo again.</summary>
    <Fact>
    Public Sub Inspector_record_saves_only_its_own_photos()
        For Each f In Directory.GetFiles(Path.Combine(Application.StartupPath, "Temp"))
            File.Delete(f)
        Next
        Dim dastours = {Guid.NewGuid(), Guid.NewGuid()}
        Ui.Run(Sub()
                   Ui.Reset()
                   For Each d In dastours
                       Dim first = d = dastours(0)
                       If first Then Ui.OnDialog(Of MiveRa.FrmCamera)(Sub(c) c.BtnSaveImage.PerformClick())
                       Ui.OnDialog(Of MiveRa.FrmSampashi_Shostesho_show_info)(Sub(f)
                                                                                  If first Then f.BtnShowCamera.PerformClick()
                                                                                  f.BtnSave.PerformClick()
                                                                                  f.Close()
                                                                              End Sub)
                       Using v As New MiveRa.FrmSampashi_Shostesho_show_info With {.UserType = MiveRa.FrmSampashi_Shostesho_show_info.Enum_user.بازرس, .Karmand_Archive_ID = Guid.NewGuid(), .Bazres_Dastour_ID = d}
                           v.ShowDialog()
                       End Using
                   Next
               End Sub)
        Dim photos = dastours.Select(Function(d) CInt(db.Query("SELECT COUNT(*) FROM File_Sampashi_Shostesho_TBL p INNER JOIN Archive_Tbl a ON a.Archive_ID = p.Archive_ID WHERE a.Dastour_ID = @p0", d).Rows(0)(0))).ToArray()
        Assert.Equal({1, 0}, photos)
        Assert.Equal(2, Ui.Messages.Where(Function(m) m = "اصلاعات با موفیت ثبت شدند").Count())
    End Sub
End Class
