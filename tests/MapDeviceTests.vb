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

    ''' <summary>Saves a picture of the window when MIVERA_SHOTS names a folder (to look at by eye).</summary>
    Private Shared Sub Snap(f As Form, name As String)
        Dim dir = Environment.GetEnvironmentVariable("MIVERA_SHOTS")
        If String.IsNullOrEmpty(dir) Then Return
        f.Refresh()
        Application.DoEvents()
        Using b As New Bitmap(f.Width, f.Height)
            Using g = Graphics.FromImage(b)
                g.CopyFromScreen(f.Location, Drawing.Point.Empty, f.Size)
            End Using
            b.Save(Path.Combine(dir, name & ".png"), Imaging.ImageFormat.Png)
        End Using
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
End Class
