Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports ESRI.ArcGIS.Controls

''' <summary>
''' The map jobs (pick by click, select by polygon, find by code) on the sample map of stubs/ESRI,
''' and the device jobs (RFID readers, camera, GPS) on the tag file and camera of stubs/Devices.
''' </summary>
Public Class MapDeviceTests
    Implements IClassFixture(Of Database)

    Private ReadOnly Db As Database

    Public Sub New(db As Database)
        Me.Db = db
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", Path.Combine(Database.Root, "stubs", "ESRI", "sample"))
        Environment.SetEnvironmentVariable("MIVERA_RFID_TAG_FILE", TagFile)
    End Sub

    Private Shared ReadOnly TagFile As String = Path.Combine(Path.GetTempPath(), "mivera-tag-" & Guid.NewGuid().ToString("N") & ".txt")

    ''' <summary>Lays a tag on the readers (the stand-in's tag file).</summary>
    Private Shared Sub PutTag(hf As String, uhf As String)
        File.WriteAllLines(TagFile, {"UID=" & hf, "UHF=" & uhf})
    End Sub

    Private Shared Sub Reader(hfModel As Integer, uhfModel As Integer)
        SaveSetting("Vista_proj_1", "MySettings", "RFID_portname", "3")
        SaveSetting("Vista_proj_1", "MySettings", "ModelReader", hfModel.ToString())
        SaveSetting("Vista_proj_1", "MySettings", "UHFModelReader", uhfModel.ToString())
        ' Mono's registry may give the old value for a moment after a save.
        Ui.WaitFor(Function() GetSetting("Vista_proj_1", "MySettings", "ModelReader", "") = hfModel.ToString() AndAlso GetSetting("Vista_proj_1", "MySettings", "UHFModelReader", "") = uhfModel.ToString())
    End Sub

    ' ---- helpers ----

    ''' <summary>The form's map control (the designers keep it private).</summary>
    Private Shared Function MapOf(f As Control) As AxMapControl
        For Each c As Control In f.Controls
            If TypeOf c Is AxMapControl Then Return DirectCast(c, AxMapControl)
            Dim m = MapOf(c)
            If m IsNot Nothing Then Return m
        Next
        Return Nothing
    End Function

    ''' <summary>Presses the left mouse button on the map at a map point, as a user's click does.</summary>
    Private Shared Sub ClickMap(map As AxMapControl, x As Double, y As Double, Optional clicks As Integer = 1)
        Dim p = DirectCast(GetType(AxMapControl).GetMethod("MapToScreen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(map, New Object() {x, y}), PointF)
        Dim e As New MouseEventArgs(MouseButtons.Left, clicks, CInt(p.X), CInt(p.Y), 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(map, New Object() {e})
    End Sub

    ''' <summary>Clicks a control that can't take a PerformClick (hidden, or a picture), raising its Click.</summary>
    Private Shared Sub Press(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Draws a polygon on the map: a press on the first vertex, clicks on the others, a double click on the last.</summary>
    Private Shared Sub DrawPolygon(map As AxMapControl, ParamArray xy() As Double)
        ' The later clicks are posted first; they run inside the map's tracking loop.
        For i = 2 To xy.Length - 2 Step 2
            Dim j = i
            map.BeginInvoke(New MethodInvoker(Sub() ClickMap(map, xy(j), xy(j + 1))))
        Next
        map.BeginInvoke(New MethodInvoker(Sub() ClickMap(map, xy(xy.Length - 2), xy(xy.Length - 1), 2)))
        ClickMap(map, xy(0), xy(1))
    End Sub

    ''' <summary>The values of a field over the features selected on the map, as the program walks a selection.</summary>
    Private Shared Function Selected(map As AxMapControl, field As String) As String()
        Dim e = DirectCast(map.Map.FeatureSelection, ESRI.ArcGIS.Geodatabase.IEnumFeature)
        Dim r As New List(Of String)
        For i = 1 To map.Map.SelectionCount
            Dim f = e.Next()
            Dim k = f.Fields.FindField(field)
            If k >= 0 Then r.Add(f.Value(k).ToString())
        Next
        r.Sort()
        Return r.ToArray()
    End Function

    ''' <summary>Saves a picture of the window when MIVERA_SHOTS names a folder (to look at by eye).</summary>
    Private Shared Sub Snap(f As Form, name As String, Optional wholeScreen As Boolean = False)
        Dim dir = Environment.GetEnvironmentVariable("MIVERA_SHOTS")
        If String.IsNullOrEmpty(dir) Then Return
        f.Refresh()
        Application.DoEvents()
        Dim r = If(wholeScreen, Screen.PrimaryScreen.Bounds, f.Bounds)
        Using b As New Bitmap(r.Width, r.Height)
            Using g = Graphics.FromImage(b)
                g.CopyFromScreen(r.Location, Drawing.Point.Empty, r.Size)
            End Using
            b.Save(Path.Combine(dir, name & ".png"), Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>Logs in as the administrator, as the start does after the activation check.</summary>
    Private Shared Sub Login()
        Ui.OnDialog(Of MiveRa.FrmLogin)(Sub(f)
                                            f.TxtUserName.Text = "admin"
                                            f.TxtPassword.Text = "admin"
                                            f.BtnLogin.PerformClick()
                                        End Sub)
        Assert.True(MiveRa.My.MyProject.Forms.FrmBazres.Fun_Login())
    End Sub

    Private Sub JoinPipes()
        Db.Query("DELETE FROM JoinPipe_Manhool")
        For Each r In {New Object() {2003, "PM1003", "PM1004"}, New Object() {2004, "PM1004", "PM1005"}, New Object() {2007, "PM1008", "PM1007"}}
            Db.Query("INSERT INTO JoinPipe_Manhool (OBJECTID, PMcode_Ebteda, PMCode_Enteha) VALUES (@p0, @p1, @p2)", r)
        Next
    End Sub

    ' ---- map jobs ----

    <Fact>
    Public Sub Manhole_picked_on_the_map_goes_to_the_report()
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmEntekhabManhool)(Sub(f)
                                                                 f.BtnSelection.PerformClick()
                                                                 ClickMap(MapOf(f), 535402, 3949999)
                                                             End Sub)
                   Dim rep = MiveRa.My.MyProject.Forms.FrmGozaresh_1
                   rep.Show()
                   rep.RadDropDownList1.SelectedIndex = 2
                   Assert.Equal("PM1005", rep.TxtPMcode.Text)
                   ' The report finds the manhole on its own map and zooms to it.
                   Assert.Equal({"PM1005"}, Selected(MapOf(rep), "PM_Code"))
                   Assert.True(MapOf(rep).Extent.Width < MapOf(rep).FullExtent.Width / 5)
                   Snap(rep, "report-found-PM1005")
                   rep.Close()
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pipe_picked_on_the_map_shows_its_manholes_and_operations()
        JoinPipes()
        Db.Query("DELETE FROM AmaliyatLooleSabt_Tbl")
        Db.Query("INSERT INTO AmaliyatLooleSabt_Tbl (SAbtLoole_ID, L_ID, PM_Ebteda, PM_Enteha, Tarikh, Tozihat) VALUES (@p0, '2004', 'PM1004', 'PM1005', '1405/01/10', 'washed')", Guid.NewGuid())
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmEntekhabLooleGozaresh)(Sub(f)
                                                                       f.BtnSelection.PerformClick()
                                                                       ClickMap(MapOf(f), 535350, 3950001)
                                                                   End Sub)
                   Dim rep = MiveRa.My.MyProject.Forms.FrmGozareshLoole
                   rep.Show()
                   rep.RadDropDownList1.SelectedIndex = 1
                   Assert.Equal("PM1004", rep.TxtPMCodeEbteda.Text)
                   Assert.Equal("PM1005", rep.TxtPMCodeEnteha.Text)
                   Assert.Equal("2004", rep.IDloole)
                   Assert.Equal(1, rep.GridViewGozareshAmaliyateLoole_Tbl.Rows.Count)
                   Assert.Equal("washed", rep.GridViewGozareshAmaliyateLoole_Tbl.Rows(0).Cells("Tozihat").Value.ToString())
                   rep.Close()
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pipes_chosen_in_a_list_are_highlighted_on_the_map()
        Dim pc As New Globalization.PersianCalendar
        Dim today = String.Format("{0}/{1:00}/{2:00}", pc.GetYear(Now), pc.GetMonth(Now), pc.GetDayOfMonth(Now))
        Db.Query("DELETE FROM AmaliyatLooleSabt_Tbl")
        For Each id In {"2003", "2008", "2010"}
            Db.Query("INSERT INTO AmaliyatLooleSabt_Tbl (SAbtLoole_ID, L_ID, Tarikh) VALUES (@p0, @p1, @p2)", Guid.NewGuid(), id, today)
        Next
        Ui.Run(Sub()
                   Ui.Reset()
                   MiveRa.My.MyProject.Forms.FrmBazres.Current_Manategh_ID = 120
                   Dim f = MiveRa.My.MyProject.Forms.FrmGozareshVaziyateLoole
                   f.Show()
                   For Each row In f.RadGridView2.Rows
                       row.IsSelected = row.Cells(1).Value.ToString() <> "2008"
                   Next
                   f.BtnShowAllPoint.PerformClick()
                   Snap(f, "list-pipes-on-map")
                   Assert.Equal({"2003", "2010"}, Selected(MapOf(f), "L_ID"))
                   f.Close()
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Manholes_in_a_drawn_polygon_fill_the_work_order()
        Db.Query("DELETE FROM Vista_Tag_Tbl")
        For Each r In {New Object() {"A1", "PM1003"}, New Object() {"A2", "PM1007"}, New Object() {"A3", "PM1010"}}
            Db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code) VALUES (@p0, @p1)", r)
        Next
        Ui.Run(Sub()
                   Ui.Reset()
                   ' PM1003, PM1004, PM1007, PM1008 lie in the polygon; PM1004 and PM1008 have no tag.
                   Ui.OnDialog(Of MiveRa.FrmEntekhabManhoolAsMap)(Sub(f)
                                                                      f.BtnSelection.PerformClick()
                                                                      DrawPolygon(MapOf(f), 535150, 3949950, 535350, 3949950, 535350, 3950200, 535150, 3950200)
                                                                      Snap(f, "polygon-manholes")
                                                                      f.BtnAmaliyateManhoolSabt.PerformClick()
                                                                  End Sub)
                   Dim order = MiveRa.My.MyProject.Forms.FrmDastourManhoolMap
                   order.Show()
                   order.BtnAmaliyateManhool_TblInsert.PerformClick()
                   Dim codes = order.GridViewAmaliyateManhool_Tbl.Rows.Select(Function(r) r.Cells(1).Value.ToString()).OrderBy(Function(s) s).ToArray()
                   Assert.Equal({"PM1003", "PM1007"}, codes)
                   order.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Pipes_in_a_drawn_polygon_fill_the_pipe_operation()
        JoinPipes()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' Pipes 2003 and 2004 cross the polygon; 2004 is not the only one, 2005 is outside.
                   Ui.OnDialog(Of MiveRa.FrmEntekhabeLoole)(Sub(f)
                                                                f.BtnSelection.PerformClick()
                                                                DrawPolygon(MapOf(f), 535250, 3949980, 535360, 3949980, 535360, 3950020, 535250, 3950020)
                                                                Snap(f, "polygon-pipes")
                                                                f.BtnAmaliyateLooleSabt.PerformClick()
                                                            End Sub)
                   Dim rec = MiveRa.My.MyProject.Forms.FrmAmaliyateLooleSabt
                   rec.Show()
                   rec.BtnAmaliyateLoole_TblInsert.PerformClick()
                   Dim ids = rec.GridViewAmaliyateLoole_Tbl.Rows.Select(Function(r) r.Cells(3).Value.ToString()).OrderBy(Function(s) s).ToArray()
                   Assert.Equal({"2003", "2004"}, ids)
                   rec.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Gps_position_is_converted_to_utm()
        Dim nmea = Path.Combine(Path.GetTempPath(), "mivera-gps-" & Guid.NewGuid().ToString("N") & ".nmea")
        File.WriteAllText(nmea, "$GPGGA,120000.00,3541.35200,N,05123.34000,E,1,08,0.9,1200.0,M,0.0,M,,*68" & vbLf)
        Environment.SetEnvironmentVariable("MIVERA_GPS_PORT", nmea)
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim g = MiveRa.My.MyProject.Forms.FrmGps_1
                   g.Show()
                   ' Start without Connection clicked first connects too.
                   g.Button2.PerformClick()
                   Ui.WaitFor(Function() g.g_pFeedManager.RealTimeFeed.CurrentPosition.latitude <> 0)
                   g.Button3.PerformClick()
                   g.Button5.PerformClick()
                   ' 35.6892 N, 51.389 E is 535196.8 E, 3949546.8 N in zone 39 N.
                   Dim v = g.TxtResult.Text.Split({vbCrLf}, StringSplitOptions.None)
                   Assert.Equal(3949546.8, CDbl(v(0).Split(":"c)(1)), 0)
                   Assert.Equal(535196.8, CDbl(v(1).Split(":"c)(1)), 0)
                   Assert.Equal({"utm Z : 39", "N"}, {v(2), v(3)})
                   g.Close()
               End Sub)
        Environment.SetEnvironmentVariable("MIVERA_GPS_PORT", Nothing)
    End Sub

    ' ---- device jobs ----

    <Fact>
    Public Sub Settings_window_saves_and_reloads_gps_rfid_and_camera()
        ' The stored camera is no longer attached: the list shows the first, and that one is tested.
        SaveSetting("Vista_proj_1", "MySettings", "Device_id", "5")
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   Dim page As String = Nothing
                   Ui.OnDialog(Of MiveRa.FrmGps_Config)(Sub(f)
                                                            page = f.RadPageView1.SelectedPage.Name
                                                            f.TxtGpsPortName.Text = "4"
                                                            f.TxtFaseleBarayeSabteMogheyat.Text = "25"
                                                            f.TxtRfidPort.Text = "7"
                                                            f.TxtRfidModel.Text = "2"
                                                            f.txtUHFrfidPort.Text = "8"
                                                            f.txtUHFRfidModel.Text = "3"
                                                            f.TxtResolation.Text = "800*600"
                                                            f.BtnSave.PerformClick()
                                                        End Sub)
                   main.RadButtonElement25.PerformClick()
                   Assert.Equal("RadPageViewPage3", page)
                   ' The GPS and camera buttons open the window on their own pages.
                   For Each b In {New Object() {main.RadButtonElement24, "RadPageViewPage1"}, New Object() {main.RadButtonElement26, "RadPageViewPage2"}}
                       Ui.OnDialog(Of MiveRa.FrmGps_Config)(Sub(f)
                                                                page = f.RadPageView1.SelectedPage.Name
                                                                f.Close()
                                                            End Sub)
                       CType(b(0), Telerik.WinControls.UI.RadButtonElement).PerformClick()
                       Assert.Equal(b(1), page)
                   Next
                   Dim f2 = MiveRa.My.MyProject.Forms.FrmGps_Config
                   f2.Show()
                   Assert.Equal({"4", "25", "7", "2", "8", "3", "800*600", "MiveRa stand-in camera"},
                                {f2.TxtGpsPortName.Text, f2.TxtFaseleBarayeSabteMogheyat.Text, f2.TxtRfidPort.Text, f2.TxtRfidModel.Text, f2.txtUHFrfidPort.Text, f2.txtUHFRfidModel.Text, f2.TxtResolation.Text, f2.TxtCamera.Text})
                   Assert.Equal("0", GetSetting("Vista_proj_1", "MySettings", "Device_id", ""))
                   Assert.Contains("800x600", f2.DrpResolation.Items.Select(Function(i) i.Text))
                   f2.Close()
                   Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("دوربین"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Scanned_tag_reaches_the_report_and_the_executor_with_each_reader()
        Db.Query("DELETE FROM Vista_Tag_Tbl")
        Db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code) VALUES ('04A1B2C3', 'PM1002')")
        Db.Query("INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code) VALUES ('E2003412B8020116', 'PM1006')")
        PutTag("04A1B2C3", "E2003412B8020116")
        Ui.Run(Sub()
                   Ui.Reset()
                   For Each m In {New Object() {1, "PM1002"}, New Object() {2, "PM1002"}, New Object() {3, "PM1006"}}
                       Reader(CInt(m(0)), 1)
                       Dim rep = MiveRa.My.MyProject.Forms.FrmGozaresh_1
                       rep.Show()
                       rep.RadDropDownList1.SelectedIndex = 1
                       Assert.Equal(m(0).ToString() & m(1), m(0).ToString() & rep.TxtPMcode.Text)
                       rep.Close()
                       rep.Dispose()
                       MiveRa.My.MyProject.Forms.FrmScan_Tag.Dispose()
                   Next
                   Reader(1, 1)
                   Dim scan = MiveRa.My.MyProject.Forms.FrmScan_Tag
                   scan.Active_User = MiveRa.FrmScan_Tag.enum_User.مجری
                   Assert.Equal(DialogResult.OK, scan.ShowDialog())
                   Assert.Equal("04A1B2C3", MiveRa.My.MyProject.Forms.FrmMojri.Scaned_Tag_id)
                   Assert.Equal("tag_finded", MiveRa.My.MyProject.Forms.FrmMojri.State)
                   scan.Dispose()
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Hf_read_window_polls_the_tag_and_writes_the_pm_code()
        Ui.Run(Sub()
                   Ui.Reset()
                   For Each model In {1, 2, 3}
                       PutTag("0A0B0C0D", "E20000000000000" & model)
                       Reader(model, 1)
                       Dim rd = MiveRa.My.MyProject.Forms.FrmAdminTagHFRead
                       rd.PMcodeWrite = "12AB"
                       Assert.Equal(DialogResult.OK, rd.ShowDialog())
                       rd.Dispose()
                       Assert.Equal("tag_finded", MiveRa.My.MyProject.Forms.FrmAdminTagDef.State)
                       Assert.Equal(If(model = 3, "E20000000000000" & model, "0A0B0C0D"), MiveRa.My.MyProject.Forms.FrmAdminTagDef.Scaned_Tag_id)
                       ' Model 1 (MasterRD) writes the code into block 1 of the tag.
                       If model = 1 Then Assert.Contains("BLOCK1=12AB0000000000000000000000000000", File.ReadAllLines(TagFile))
                   Next
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Tag_definition_reads_both_tags_and_links_them_to_the_pm_code()
        Db.Query("DELETE FROM Vista_Tag_Tbl")
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   main.Current_Navahi_title = "Nahiye 2"
                   main.Current_Navahi_ID = 2
                   main.Current_Manategh_ID = 120
                   For Each uhfModel In {1, 3}
                       PutTag("11223344", "E2003412B802011" & uhfModel)
                       Reader(1, uhfModel)
                       Dim def = MiveRa.My.MyProject.Forms.FrmAdminTagDef
                       def.Show()
                       def.PMCode.Text = "PM1007"
                       def.BtnReadUHF.PerformClick()
                       def.BtnReadHF.PerformClick()
                       Assert.Equal("11223344", def.txtHFrfid.Text)
                       Ui.Answer = DialogResult.Yes
                       def.BtnTag_TblInsert.PerformClick()
                       def.Close()
                       def.Dispose()
                       Dim rows = Db.Query("SELECT Vista_Tag, Vista_Tag_UHF, Navahi_ID FROM Vista_Tag_Tbl WHERE PM_Code = 'PM1007'")
                       Assert.Equal(1, rows.Rows.Count)
                       Assert.Equal({"11223344", "E2003412B802011" & uhfModel, "2"}, rows.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
                   Next
                   ' A code that is not on the map stops the read with a message.
                   Ui.Messages.Clear()
                   Reader(1, 1)
                   Dim d2 = MiveRa.My.MyProject.Forms.FrmAdminTagDef
                   d2.Show()
                   d2.PMCode.Text = "PM9999"
                   d2.BtnReadUHF.PerformClick()
                   Assert.Equal("", d2.TxtUHFRfid.Text)
                   Assert.Single(Ui.Messages)
                   d2.Close()
                   d2.Dispose()
                   ' After a definition read with model 3, a scan reads the tag (the read window is gone).
                   PutTag("11223344", "E2003412B8020117")
                   Reader(3, 3)
                   Dim d3 = MiveRa.My.MyProject.Forms.FrmAdminTagDef
                   d3.Show()
                   d3.PMCode.Text = "PM1007"
                   d3.BtnReadHF.PerformClick()
                   Assert.Equal("E2003412B8020117", d3.txtHFrfid.Text)
                   d3.Close()
                   d3.Dispose()
                   Ui.OnDialog(Of MiveRa.FrmScan_Tag)(Sub(s)
                                                          Try
                                                              Ui.WaitFor(Function() s.DialogResult = DialogResult.OK, 10)
                                                          Catch ex As TimeoutException
                                                              s.Close()
                                                          End Try
                                                      End Sub)
                   Dim scan = MiveRa.My.MyProject.Forms.FrmScan_Tag
                   scan.Active_User = MiveRa.FrmScan_Tag.enum_User.مجری
                   Assert.Equal(DialogResult.OK, scan.ShowDialog())
                   Assert.Equal("E2003412B8020117", MiveRa.My.MyProject.Forms.FrmMojri.Scaned_Tag_id)
                   scan.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub Camera_photo_reaches_the_form_that_opened_it()
        Dim temp = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Temp")
        Directory.CreateDirectory(temp)
        For Each f In Directory.GetFiles(temp)
            File.Delete(f)
        Next
        ' No camera chosen yet: the first one opens.
        Try
            DeleteSetting("Vista_proj_1", "MySettings", "Device_id")
        Catch
        End Try
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.OnDialog(Of MiveRa.FrmCamera)(Sub(c)
                                                        Snap(c, "camera", True)
                                                        c.BtnSaveImage.PerformClick()
                                                    End Sub)
                   Dim pay = MiveRa.My.MyProject.Forms.FrmPayesh
                   pay.Show()
                   pay.BtnShowCamera.PerformClick()
                   Assert.Equal(New Size(640, 480), pay.Pic_Take.BackgroundImage.Size)
                   pay.Close()
                   MiveRa.My.MyProject.Forms.FrmSampashi_Shostesho_show_info.UserType = MiveRa.FrmSampashi_Shostesho_show_info.Enum_user.بازرس
                   For Each caller As Form In {CType(MiveRa.My.MyProject.Forms.FrmAdminKontrolMeydani_info, Form), MiveRa.My.MyProject.Forms.FrmSampashi_Shostesho_show_info}
                       Dim before = Directory.GetFiles(temp).Length
                       Ui.OnDialog(Of MiveRa.FrmCamera)(Sub(c) c.BtnSaveImage.PerformClick())
                       caller.Show()
                       CType(caller.Controls.Find("BtnShowCamera", True)(0), Telerik.WinControls.UI.RadButton).PerformClick()
                       Assert.Equal(before + 1, Directory.GetFiles(temp).Length)
                       If TypeOf caller Is MiveRa.FrmSampashi_Shostesho_show_info Then
                           ' A click on a photo of the strip opens it in the viewer.
                           Dim shown As Size
                           Ui.OnDialog(Of MiveRa.FrmShow_selected_image_Bazres)(Sub(v)
                                                                                    If v.PictureBox1.BackgroundImage IsNot Nothing Then shown = v.PictureBox1.BackgroundImage.Size
                                                                                    v.Close()
                                                                                End Sub)
                           Dim thumb = caller.Controls.Find("Panel3", True)(0).Controls(0)
                           Press(thumb)
                           Assert.Equal(New Size(640, 530), shown)
                       Else
                           ' The field check's own photo opens in the viewer that can delete it.
                           Dim shown As Size
                           Ui.OnDialog(Of MiveRa.FrmShow_SelectedImage)(Sub(v)
                                                                            shown = v.PictureBox1.BackgroundImage.Size
                                                                            v.Close()
                                                                        End Sub)
                           Press(caller.Controls.Find("Panel1", True)(0).Controls(0))
                           Assert.Equal(New Size(640, 530), shown)
                       End If
                       caller.Close()
                   Next
                   Using img = Image.FromFile(Directory.GetFiles(temp)(0))
                       Assert.Equal(New Size(640, 530), img.Size)
                   End Using
               End Sub)
    End Sub

    ' ---- the main window's developer buttons (hidden; the window itself opens only after the activation check) ----

    <Fact>
    Public Sub Developer_buttons_encode_hash_and_refuse_to_decode()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = MiveRa.My.MyProject.Forms.FrmBazres
                   main.TextBox1.Text = "mivera"
                   Press(main.Button1)
                   ' RSA (1024 bits) gives 128 bytes, 256 hex digits.
                   Assert.Matches("^[0-9A-F]{256}$", main.Result.Text)
                   Dim encoded = main.Result.Text
                   Press(main.Button2)
                   Assert.Equal(encoded, main.Result.Text)
                   Assert.Single(Ui.Messages)
                   Press(main.Button3)
                   Assert.Equal(MiveRa.ClsHash.HashString("mivera"), main.Result.Text)
                   Dim opened = False
                   Ui.OnDialog(Of MiveRa.FrmCreateRegister)(Sub(f)
                                                                opened = True
                                                                f.Close()
                                                            End Sub)
                   Press(main.Button8)
                   Assert.True(opened)
               End Sub)
    End Sub
End Class
