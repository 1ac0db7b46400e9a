Imports MiveRa
Imports Telerik.WinControls.UI

''' <summary>
''' Administration and base data: each window opened from its ribbon button after the login, filled,
''' clicked, and read back from its grid and the database.
''' </summary>
Public Class AdminTests
    Implements IClassFixture(Of Database)

    Private ReadOnly Db As Database

    Public Sub New(db As Database)
        Me.Db = db
    End Sub

    Private Shared ReadOnly Property Main As FrmBazres
        Get
            Return MiveRa.My.MyProject.Forms.FrmBazres
        End Get
    End Property

    Private Shared Sub Login(Optional user As String = "admin", Optional pass As String = "admin")
        Ui.OnDialog(Of FrmLogin)(Sub(f)
                                     f.TxtUserName.Text = user
                                     f.TxtPassword.Text = pass
                                     f.BtnLogin.PerformClick()
                                     If f.Visible Then f.BtnExit.PerformClick()
                                 End Sub)
        Assert.True(Main.Fun_Login())
    End Sub

    ''' <summary>Opens a modal window by the given click and runs the body on it while it shows; then closes it.</summary>
    Private Shared Sub Open(Of T As Form)(click As Action, body As Action(Of T))
        Dim failure As Exception = Nothing
        Dim ran = False
        Ui.OnDialog(Of T)(Sub(f)
                              Try
                                  body(f)
                              Catch ex As Exception
                                  failure = ex
                              Finally
                                  ran = True
                                  If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                              End Try
                          End Sub)
        click()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Assert.True(ran, GetType(T).Name & " did not show")
    End Sub

    ''' <summary>Clicks with the mouse on the grid row whose column holds the value (its CellClick and Click).</summary>
    Private Shared Sub ClickRow(grid As RadGridView, column As String, value As Object)
        Dim row = grid.Rows.FirstOrDefault(Function(r) String.Equals(If(r.Cells(column).Value, "").ToString(), value.ToString()))
        Assert.True(row IsNot Nothing, "no row with " & column & " = " & value.ToString())
        grid.CurrentRow = row
        Application.DoEvents()
        Dim table = grid.Controls.OfType(Of DataGridView)().First()
        Dim a = table.CurrentCellAddress
        Dim rect = table.GetCellDisplayRectangle(Math.Max(a.X, 0), a.Y, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2, 0)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(Control).GetMethod("OnMouseDown", flags).Invoke(table, {args})
        GetType(Control).GetMethod("OnMouseUp", flags).Invoke(table, {args})
        GetType(Control).GetMethod("OnClick", flags).Invoke(table, {EventArgs.Empty})
        Assert.Same(row, grid.CurrentRow)
    End Sub

    Private Function Count(sql As String, ParamArray values() As Object) As Integer
        Return Db.Query(sql, values).Rows.Count
    End Function

    Private Const Invalid As String = "اطلاعات نامعتبر می باشد"

    <Fact>
    Public Sub Regions_add_edit_and_delete_twice()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminMantaghe)(AddressOf Main.RadButtonElement4.PerformClick,
                       Sub(f)
                           f.BtnMantaghe_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           For Each id In {7, 8}
                               f.TxtMantaghe_ID.Text = id.ToString()
                               f.TxtMantaghe_Title.Text = "منطقه " & id
                               f.BtnMantaghe_TblInsert.PerformClick()
                           Next
                           Assert.Equal(1, Count("SELECT * FROM Mantaghe_Tbl WHERE Mantaghe_ID=7 AND Mantaghe_Title=@p0", "منطقه 7"))
                           ClickRow(f.GridViewMantaghe_Tbl, "Mantaghe_ID", 7)
                           f.TxtMantaghe_Title.Text = "منطقه هفت"
                           f.BtnMantaghe_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Mantaghe_Tbl WHERE Mantaghe_ID=7 AND Mantaghe_Title=@p0", "منطقه هفت"))
                           f.BtnDelete.PerformClick()
                           ClickRow(f.GridViewMantaghe_Tbl, "Mantaghe_ID", 8)
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Mantaghe_Tbl WHERE Mantaghe_ID IN (7,8)"))
                           Assert.Equal(0, f.GridViewMantaghe_Tbl.Rows.Where(Function(r) CInt(r.Cells("Mantaghe_ID").Value) = 7).Count())
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Zones_add_edit_and_delete_twice()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminNahiye)(AddressOf Main.RadButtonElement13.PerformClick,
                       Sub(f)
                           f.BtnNahiye_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           For Each t In {"ناحیه الف", "ناحیه ب"}
                               f.TxtNahiye_Title.Text = t
                               f.BtnNahiye_TblInsert.PerformClick()
                           Next
                           Assert.Equal(1, Count("SELECT * FROM Nahiye_Tbl WHERE Nahiye_Title=@p0 AND Mantaghe_ID=120", "ناحیه الف"))
                           ClickRow(f.GridViewNahiye_Tbl, "Nahiye_Title", "ناحیه الف")
                           f.TxtNahiye_Title.Text = "ناحیه ج"
                           f.BtnNahiye_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Nahiye_Tbl WHERE Nahiye_Title=@p0 AND Mantaghe_ID=120", "ناحیه ج"))
                           f.BtnDelete.PerformClick()
                           ClickRow(f.GridViewNahiye_Tbl, "Nahiye_Title", "ناحیه ب")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Nahiye_Tbl WHERE Nahiye_Title IN (@p0,@p1)", "ناحیه ج", "ناحیه ب"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Companies_add_edit_and_delete_twice()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminSherkat)(AddressOf Main.RadButtonElement18.PerformClick,
                       Sub(f)
                           f.BtnSherkat_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           For Each t In {"شرکت الف", "شرکت ب"}
                               f.TxtSherkat_Title.Text = t
                               f.BtnSherkat_TblInsert.PerformClick()
                           Next
                           Assert.Equal(1, Count("SELECT * FROM Sherkat_Tbl WHERE Sherkat_Title=@p0 AND Nahiye_ID=@p1", "شرکت الف", f.DrpNavahi.SelectedValue))
                           ClickRow(f.GridViewSherkat_Tbl, "Sherkat_Title", "شرکت الف")
                           f.TxtSherkat_Title.Text = "شرکت ج"
                           f.BtnSherkat_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Sherkat_Tbl WHERE Sherkat_Title=@p0", "شرکت ج"))
                           f.BtnDelete.PerformClick()
                           ClickRow(f.GridViewSherkat_Tbl, "Sherkat_Title", "شرکت ب")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Sherkat_Tbl WHERE Sherkat_Title IN (@p0,@p1)", "شرکت ج", "شرکت ب"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Activities_and_their_sections_add_edit_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminFaaliyat)(AddressOf Main.RadButtonElement22.PerformClick,
                       Sub(f)
                           f.BtnFaaliyat_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           f.TxtFaaliyate_Title.Text = "بازدید"
                           f.TxtCode_Hamahangsazi.Text = "B1"
                           f.TxtTedade_Akse_Morede_niyaz.Text = "2"
                           f.BtnFaaliyat_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Faaliyat_Tbl WHERE Faaliyate_Title=@p0 AND Tedade_Akse_Morede_niyaz=2", "بازدید"))
                           ClickRow(f.GridViewFaaliyat_Tbl, "Faaliyate_Title", "بازدید")
                           f.TxtFaaliyate_Title.Text = "بازدید دوره ای"
                           f.BtnFaaliyat_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Faaliyat_Tbl WHERE Faaliyate_Title=@p0", "بازدید دوره ای"))
                           Open(Of FrmBakhsh)(AddressOf f.BtnGroups.PerformClick,
                               Sub(b)
                                   b.BtnSave.PerformClick()
                                   Assert.Equal(Invalid, Ui.Messages.Last())
                                   For Each t In {"بخش یک", "بخش دو"}
                                       b.TxtBakhsh.Text = t
                                       b.BtnSave.PerformClick()
                                   Next
                                   ClickRow(b.GridDasturat, "Bakhsh_Title", "بخش یک")
                                   b.TxtBakhsh.Text = "بخش اول"
                                   b.BtnSave.PerformClick()
                                   Assert.Equal(1, Count("SELECT * FROM Bakhsh_Tbl WHERE Bakhsh_Title=@p0", "بخش اول"))
                                   ClickRow(b.GridDasturat, "Bakhsh_Title", "بخش دو")
                                   b.BtnDelete.PerformClick()
                                   Assert.Equal(0, Count("SELECT * FROM Bakhsh_Tbl WHERE Bakhsh_Title=@p0", "بخش دو"))
                                   ClickRow(b.GridDasturat, "Bakhsh_Title", "بخش اول")
                                   b.BtnDelete.PerformClick()
                                   Assert.Equal(0, b.GridDasturat.Rows.Count)
                               End Sub)
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Faaliyat_Tbl WHERE Faaliyate_Title=@p0", "بازدید دوره ای"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Obstacle_codes_add_pick_edit_delete_twice()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminCodeMane)(AddressOf Main.RadButtonElement17.PerformClick,
                       Sub(f)
                           f.BtnCode_Mane_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           For Each t In {"درب قفل", "خودرو پارک"}
                               f.TxtCode_Mane_Title.Text = t
                               f.TxtCode_Hamahangsazi.Text = "M" & t.Length
                               f.TxtVazn.Text = "3"
                               f.TxtNomre.Text = "4"
                               f.DropDownListBazdar.SelectedIndex = 1
                               f.BtnCode_Mane_TblInsert.PerformClick()
                           Next
                           Assert.Equal(1, Count("SELECT * FROM Code_Mane_Tbl WHERE Mane_Title=@p0 AND Vazn=3 AND Nomre=4 AND Bazdar=1", "درب قفل"))
                           ClickRow(f.GridViewCode_Mane_Tbl, "Mane_Title", "درب قفل")
                           Assert.Equal("3", f.TxtVazn.Text)
                           Assert.Equal("بازدارنده", f.DropDownListBazdar.Text)
                           f.TxtCode_Mane_Title.Text = "درب بسته"
                           f.BtnCode_Mane_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Code_Mane_Tbl WHERE Mane_Title=@p0", "درب بسته"))
                           f.BtnDelete.PerformClick()
                           ClickRow(f.GridViewCode_Mane_Tbl, "Mane_Title", "خودرو پارک")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Code_Mane_Tbl WHERE Mane_Title IN (@p0,@p1)", "درب بسته", "خودرو پارک"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pipe_operation_types_add_edit_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminAmaliyateLoole)(AddressOf Main.RadButtonElement32.PerformClick,
                       Sub(f)
                           f.BtnAmaliyateLoole_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           f.TxtAmaliyateLoole_Title.Text = "لایروبی"
                           f.TxtCode_Hamahangsazi.Text = "L1"
                           f.BtnAmaliyateLoole_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM AmaliyatLoole_Tbl WHERE AmaliyatLoole_Title=@p0 AND Code_Hamahangsazi='L1'", "لایروبی"))
                           ClickRow(f.GridViewAmaliyateLoole_Tbl, "AmaliyatLoole_Title", "لایروبی")
                           f.TxtCode_Hamahangsazi.Text = "L2"
                           f.BtnAmaliyateLoole_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM AmaliyatLoole_Tbl WHERE AmaliyatLoole_Title=@p0 AND Code_Hamahangsazi='L2'", "لایروبی"))
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM AmaliyatLoole_Tbl WHERE AmaliyatLoole_Title=@p0", "لایروبی"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Budgets_add_edit_keeps_the_region_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz) VALUES (@p0, 'T', 1)", "شستشو")
                   Db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (41, @p0)", "منطقه ۴۱")
                   Db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 41), (@p1, 41)", "ناحیه غرب", "ناحیه شرق")
                   Dim east = Db.Query("SELECT Nahiye_ID FROM Nahiye_Tbl WHERE Nahiye_Title=@p0", "ناحیه شرق").Rows(0)(0)
                   Login()
                   Open(Of FrmAdminBoodje)(AddressOf Main.RadButtonElement43.PerformClick,
                       Sub(f)
                           f.BtnBoodje_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           f.DrpFaaliyat.SelectedIndex = f.DrpFaaliyat.FindString("شستشو")
                           f.DrpManategh.SelectedValue = 41L
                           f.DrpNavahi.SelectedValue = east
                           f.TxtTarikhS.Text = "1403/01/01"
                           f.txtTarikhE.Text = "1403/12/29"
                           f.txtTedad.Text = "15"
                           f.BtnBoodje_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Boodje_Tbl WHERE Tedad=15 AND Mantaghe_ID=41 AND Nahiye_ID=@p0", east))
                       End Sub)
                   ' Edited in a window opened afresh, as a user does another day: the row's region
                   ' and zone show in the drop-downs and are saved again.
                   Open(Of FrmAdminBoodje)(AddressOf Main.RadButtonElement43.PerformClick,
                       Sub(f)
                           ClickRow(f.GridViewBoodje_Tbl, "Tedad", 15)
                           Assert.Equal("ناحیه شرق", f.DrpNavahi.Text)
                           f.txtTedad.Text = "20"
                           f.BtnBoodje_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Boodje_Tbl WHERE Tedad=20 AND Mantaghe_ID=41 AND Nahiye_ID=@p0", east))
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Boodje_Tbl"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Flow_meters_add_edit_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminFlowMeter)(AddressOf Main.RadButtonElement41.PerformClick,
                       Sub(f)
                           f.BtnFlowMeter_TblInsert.PerformClick()
                           Assert.Equal(Invalid, Ui.Messages.Last())
                           f.TxtFlowMeter_ID.Text = "31"
                           f.TxtFlowMeter_Name.Text = "کنتور ورودی"
                           f.txtFlowMeter_PM.Text = "PM-31"
                           f.txtFlowMeter_Web.Text = "http://127.0.0.1/31"
                           f.BtnFlowMeter_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM FlowMeter_Tbl WHERE FlowMeter_ID=31 AND FlowMeter_PM='PM-31'"))
                           ClickRow(f.GridViewFlowMeter_Tbl, "FlowMeter_ID", 31)
                           f.TxtFlowMeter_Name.Text = "کنتور خروجی"
                           f.BtnFlowMeter_TblInsert.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM FlowMeter_Tbl WHERE FlowMeter_ID=31 AND FlowMeter_Name=@p0", "کنتور خروجی"))
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM FlowMeter_Tbl WHERE FlowMeter_ID=31"))
                       End Sub)
               End Sub)
    End Sub
    <Fact>
    Public Sub Form_builder_add_pick_edit_preview_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz) VALUES (@p0, 'F', 1)", "بازرسی منهول")
                   Dim fid = Db.Query("SELECT Faaliyat_ID FROM Faaliyat_Tbl WHERE Faaliyate_Title=@p0", "بازرسی منهول").Rows(0)(0)
                   Db.Query("INSERT INTO Bakhsh_Tbl (Bakhsh_Title, Faaliyat_ID) VALUES (@p0, @p1)", "درپوش", fid)
                   Login()
                   Open(Of FrmAdminAddFeild)(AddressOf Main.RadButtonElement1.PerformClick,
                       Sub(f)
                           f.DrpFaaliyat.SelectedIndex = f.DrpFaaliyat.FindString("بازرسی منهول")
                           Assert.Equal("درپوش", f.DrpBakhsh.Text)
                           f.BtnSave.PerformClick()
                           Assert.Equal("وارد کردن عنوان فیلد و بخش و عنوان فعالیت الزامی است", Ui.Messages.Last())
                           f.TxtFeild.Text = "درپوش سالم"
                           f.DrpFieldType.SelectedIndex = 0
                           f.TxtVazn.Text = "2"
                           f.TxtNomre.Text = "5"
                           f.BtnSave.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Faaliyat_Fields_Tbl WHERE Field=@p0 AND Field_Type=1 AND Vazn=2 AND Nomre=5", "درپوش سالم"))
                           ClickRow(f.GridDasturat, "Field", "درپوش سالم")
                           f.TxtFeild.Text = "درپوش شکسته"
                           f.DrpFieldType.SelectedIndex = 2
                           f.BtnSave.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Faaliyat_Fields_Tbl WHERE Field=@p0 AND Field_Type=3", "درپوش شکسته"))
                           ' A check box answered by default comes up checked in the preview.
                           Db.Query("INSERT INTO Faaliyat_Fields_Tbl (Bakhsh, Field, Field_Type, Has_default_Value) SELECT Bakhsh, @p0, 1, 1 FROM Faaliyat_Fields_Tbl", "درپوش تمیز")
                           Open(Of Frm_ViewCreateForm)(AddressOf f.RadButton1.PerformClick,
                               Sub(v)
                                   Assert.Equal("بازرسی منهول", v.LblFaaliyat.Text)
                                   Dim all = New List(Of Control)
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                        all.Add(c)
                                                                        For Each k As Control In c.Controls : walk(k) : Next
                                                                    End Sub
                                   walk(v)
                                   Assert.Contains(all, Function(c) TypeOf c Is TextBox AndAlso c.Name.StartsWith("TXT"))
                                   Assert.Contains(all, Function(c) c.Text = "درپوش")
                                   Assert.True(all.OfType(Of CheckBox)().Single().Checked)
                               End Sub)
                           ClickRow(f.GridDasturat, "Field", "درپوش شکسته")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Faaliyat_Fields_Tbl WHERE Field=@p0", "درپوش شکسته"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Staff_add_edit_password_profile_rights_role_and_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Role_Tbl (Title, Role_grade) VALUES (@p0, 3)", "کارمند")
                   Db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (4, @p0)", "منطقه چهار")
                   Db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 4)", "ناحیه چهار")
                   Db.Query("INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) SELECT @p0, Nahiye_ID FROM Nahiye_Tbl WHERE Mantaghe_ID=4", "شرکت چهار")
                   Db.Query("INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) SELECT @p0, Nahiye_ID FROM Nahiye_Tbl WHERE Mantaghe_ID=4", "شرکت پنج")
                   Login()
                   Open(Of FrmPersonal)(AddressOf Main.RadButtonElement19.PerformClick,
                       Sub(f)
                           f.BtnSave.PerformClick()
                           Assert.Equal("وارد کردن نام و خانوادگی و نام کاربری و کلمه عبور الزامی می باشد", Ui.Messages.Last())
                           For Each u In {"ali", "reza"}
                               f.TxtFname.Text = u
                               f.TxtLname.Text = "رضایی"
                               f.TxtUsername.Text = u
                               f.TxtPassword.Text = "p1"
                               f.TxtPasswordRe.Text = "p1"
                               f.BtnSave.PerformClick()
                           Next
                           Assert.Equal(1, Count("SELECT * FROM Personal_Tbl WHERE Username='ali' AND Password='p1'"))
                           ClickRow(f.GridViewPersonal_Tbl, "Username", "ali")
                           f.TxtFname.Text = "علی"
                           f.BtnSave.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Personal_Tbl WHERE Username='ali' AND Fname=@p0", "علی"))
                           Dim pid = Db.Query("SELECT Personal_ID FROM Personal_Tbl WHERE Username='ali'").Rows(0)(0)

                           ClickRow(f.GridViewPersonal_Tbl, "Username", "ali")
                           Open(Of FrmAdminChangePass)(AddressOf f.BtnChangePsssword.PerformClick,
                               Sub(c)
                                   c.TxtPassword.Text = "p2"
                                   c.TxtPasswordRe.Text = "p2"
                                   c.BtnSave.PerformClick()
                               End Sub)
                           Assert.Equal(1, Count("SELECT * FROM Personal_Tbl WHERE Username='ali' AND Password='p2'"))

                           Open(Of FrmAdminProfile)(AddressOf f.BtnProfile.PerformClick,
                               Sub(p)
                                   p.DrpManategh.SelectedIndex = p.DrpManategh.FindString("منطقه چهار")
                                   Assert.Equal("ناحیه چهار", p.DrpNavahi.Text)
                                   Assert.Equal("شرکت چهار", p.DrpSherkat.Text)
                                   p.DrpSherkat.SelectedIndex = p.DrpSherkat.FindString("شرکت پنج")
                                   p.BtnSave.PerformClick()
                                   Assert.Equal(1, Count("SELECT * FROM Profile_Tbl WHERE Personal_ID=@p0 AND Nahiye_ID=@p1 AND Sherkat_ID=@p2", pid, p.DrpNavahi.SelectedValue, p.DrpSherkat.SelectedValue))
                                   Dim prof = Db.Query("SELECT Profile_ID FROM Profile_Tbl WHERE Personal_ID=@p0", pid).Rows(0)(0)
                                   ' A row clicked while other lists show brings its own region, zone and company.
                                   p.DrpManategh.SelectedIndex = p.DrpManategh.FindString("همه مناطق")
                                   ClickRow(p.GridViewPersonal_Tbl, "Profile_ID", prof)
                                   Assert.Equal("شرکت پنج", p.DrpSherkat.Text)
                                   ClickRow(p.GridViewPersonal_Tbl, "Profile_ID", prof)
                                   p.DrpManategh.SelectedIndex = p.DrpManategh.FindString("همه مناطق")
                                   Assert.Equal("ALL Area", p.DrpNavahi.Text)
                                   Assert.Equal("مدیریت", p.DrpSherkat.Text)
                                   p.BtnSave.PerformClick()
                                   Assert.Equal(1, Count("SELECT * FROM Profile_Tbl WHERE Profile_ID=@p0 AND Nahiye_ID=1 AND Sherkat_ID=1", prof))
                                   Open(Of FrmAdminAccessLevel)(AddressOf p.RadButton1.PerformClick,
                                       Sub(a)
                                           a.BtnCheckAll.PerformClick()
                                           a.BtnSave.PerformClick()
                                           Assert.Equal(a.GridDasturat.Rows.Count, Count("SELECT * FROM AL_Tbl WHERE Profile_ID=@p0 AND View_data=1 AND Delete_data=1", prof))
                                       End Sub)
                                   ' Opened again, the rights are the profile's own.
                                   Open(Of FrmAdminAccessLevel)(AddressOf p.RadButton1.PerformClick,
                                       Sub(a)
                                           Assert.All(a.GridDasturat.Rows, Sub(r) Assert.True(CBool(r.Cells("Insert_data").Value)))
                                       End Sub)
                                   p.BtnDelete.PerformClick()
                                   Assert.Equal("این کاربر دارای اطلاعات زیر مجموعه می باشد و قابلیت حذف وجود ندارد", Ui.Messages.Last())
                               End Sub)

                           Open(Of FrmAdminRolePersonal)(AddressOf f.RadButton1.PerformClick,
                               Sub(r)
                                   r.DrpRole.SelectedIndex = r.DrpRole.FindString("کارمند")
                                   r.BtnSave.PerformClick()
                               End Sub)
                           Assert.Equal(1, Count("SELECT * FROM Personal_Role_Tbl p JOIN Role_Tbl r ON p.Role_ID=r.Role_ID WHERE p.Personal_ID=@p0 AND r.Title=@p1", pid, "کارمند"))

                           ClickRow(f.GridViewPersonal_Tbl, "Username", "reza")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Personal_Tbl WHERE Username='reza'"))
                       End Sub)
               End Sub)
    End Sub

    ''' <summary>A role's rights are set in the roles window; chosen as a template in a person's
    ''' profile they show and are stored as the profile's rights, which the access check follows.</summary>
    <Fact>
    Public Sub Role_rights_set_in_the_roles_window_become_a_profile_template()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) VALUES (NULL, 1, 1)")
                   Dim prof = CInt(Db.Query("SELECT MAX(Profile_ID) FROM Profile_Tbl").Rows(0)(0))
                   Dim regions = CInt(MiveRa.ACL.Enum_FormsName.مناطق)
                   Login()
                   ' The senior inspector (the second template) may see the regions, nothing else.
                   Open(Of FrmAdminRole)(AddressOf Main.RadButtonElement28.PerformClick,
                       Sub(r)
                           ClickRow(r.GridDasturat, "Title", "بازرس ارشد (پیشفرض)")
                           Open(Of FrmAdminAccessLevel)(AddressOf r.BtnAccessLevel.PerformClick,
                               Sub(a)
                                   Assert.All(a.GridDasturat.Rows, Sub(x) Assert.False(CBool(x.Cells("View_data").Value)))
                                   a.GridDasturat.Rows.First(Function(x) CInt(x.Cells("Froms_id").Value) = regions).Cells("View_data").Value = True
                                   a.BtnSave.PerformClick()
                               End Sub)
                       End Sub)
                   MiveRa.My.MyProject.Forms.FrmAdminAccessLevel.This_Profile_ID = prof
                   Open(Of FrmAdminAccessLevel)(Sub() MiveRa.My.MyProject.Forms.FrmAdminAccessLevel.ShowDialog(),
                       Sub(a)
                           a.DrpRole.SelectedIndex = 2
                           Assert.Equal({regions}, a.GridDasturat.Rows.Where(Function(x) CBool(x.Cells("View_data").Value)).Select(Function(x) CInt(x.Cells("Froms_id").Value)).ToArray())
                           a.BtnSave.PerformClick()
                       End Sub)
                   MiveRa.My.MyProject.Forms.FrmAdminAccessLevel.Dispose()
                   Dim user As New MiveRa.ACL With {.Currnent_Profile_ID = prof}
                   Assert.True(user.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.مناطق, MiveRa.ACL.Enum_Command.مشاهده))
                   Assert.False(user.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.مناطق, MiveRa.ACL.Enum_Command.ویرایش))
                   Assert.False(user.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.نواحی, MiveRa.ACL.Enum_Command.مشاهده))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_changed_password_logs_in_and_the_old_one_does_not()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Personal_Tbl (Fname, Lname, Username, Password, Vaziyat, Image_darad, Rahnamaye_ramze_obur) VALUES ('m', 'n', 'mina', 'old1', 1, 0, '')")
                   Db.Query("INSERT INTO Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) SELECT Personal_ID, 1, 1 FROM Personal_Tbl WHERE Username='mina'")
                   Login("mina", "old1")
                   Open(Of FrmAdminChangePass)(AddressOf Main.RadMenuItem1.PerformClick,
                       Sub(c)
                           Assert.Equal("mina", c.TxtUsername.Text)
                           c.TxtPassword.Text = "new2"
                           c.TxtPasswordRe.Text = "new3"
                           c.BtnSave.PerformClick()
                           Assert.Equal("کلمه عبور وارد شده یکسان نمی باشد", Ui.Messages.Last())
                           c.TxtPasswordRe.Text = "new2"
                           c.BtnSave.PerformClick()
                       End Sub)
                   Ui.OnDialog(Of FrmLogin)(Sub(f)
                                                f.TxtUserName.Text = "mina"
                                                f.TxtPassword.Text = "old1"
                                                f.BtnLogin.PerformClick()
                                                f.BtnExit.PerformClick()
                                            End Sub)
                   Assert.False(Main.Fun_Login())
                   Ui.Reset()
                   Login("mina", "new2")
                   Assert.Contains("mina", Main.RadLabelElement2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Roles_add_edit_delete()
        Ui.Run(Sub()
                   Ui.Reset()
                   Login()
                   Open(Of FrmAdminRole)(AddressOf Main.RadButtonElement28.PerformClick,
                       Sub(f)
                           f.BtnSave.PerformClick()
                           Assert.Equal("وارد نمودن رتبه و عنوان نقش الزامی است", Ui.Messages.Last())
                           f.TxtRole.Text = "بازرس"
                           f.TxtRotbe.Text = "2"
                           f.BtnSave.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Role_Tbl WHERE Title=@p0 AND Role_grade=2", "بازرس"))
                           ClickRow(f.GridDasturat, "Title", "بازرس")
                           f.TxtRole.Text = "بازرس ارشد"
                           f.BtnSave.PerformClick()
                           Assert.Equal(1, Count("SELECT * FROM Role_Tbl WHERE Title=@p0", "بازرس ارشد"))
                           ClickRow(f.GridDasturat, "Title", "بازرس ارشد")
                           f.BtnDelete.PerformClick()
                           Assert.Equal(0, Count("SELECT * FROM Role_Tbl WHERE Title=@p0", "بازرس ارشد"))
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Server_settings_test_the_connection_and_data_paths_are_kept()
        Ui.Run(Sub()
                   Ui.Reset()
                   Open(Of FrmServer)(Sub() MiveRa.My.MyProject.Forms.FrmServer.ShowDialog(),
                       Sub(f)
                           Assert.Equal("127.0.0.1," & Db.Port, f.cmbServer.Text)
                           f.BtnTest.PerformClick()
                           Assert.Equal("اتصال صحیح می باشد", Ui.Messages.Last())
                           f.btnOk.PerformClick()
                       End Sub)
                   Assert.Equal("127.0.0.1," & Db.Port, New MiveRa.Settings().ServerName)
                   ' Another SQL login than sa connects to the saved server with itself.
                   Dim s As New MiveRa.Settings With {.DatabaseUsername = "mivera"}
                   s.Save()
                   Try
                       Assert.Equal("Data Source=127.0.0.1," & Db.Port & ";Initial Catalog=vista_db2;User ID=mivera;Password=sql;", MiveRa.ClsConnectionString.MyConnection())
                   Finally
                       s.DatabaseUsername = "sa"
                       s.Save()
                   End Try
                   Login()
                   Open(Of FrmPathFile)(AddressOf Main.RadButtonElement35.PerformClick,
                       Sub(f)
                           f.RadTextPathFile1.Text = "/tmp/mivera-archive"
                           f.BtnSave.PerformClick()
                       End Sub)
                   Assert.Equal("/tmp/mivera-archive", GetSetting("Vista_proj_1", "MySettings", "PathFile1", ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub Region_switch_sets_the_session_to_the_chosen_profile()
        Ui.Run(Sub()
                   Ui.Reset()
                   Db.Query("INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (3, @p0)", "منطقه سه")
                   Db.Query("INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@p0, 3)", "ناحیه سه")
                   Dim zone = Db.Query("SELECT Nahiye_ID FROM Nahiye_Tbl WHERE Mantaghe_ID=3").Rows(0)(0)
                   Db.Query("INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) VALUES (@p0, @p1)", "شرکت سه", zone)
                   Db.Query("INSERT INTO Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) SELECT 1, @p0, Sherkat_ID FROM Sherkat_Tbl WHERE Nahiye_ID=@p0", zone)
                   Try
                       Ui.OnDialog(Of FrmSwitch)(Sub(s) s.BtnLogin.PerformClick())
                       Login()
                       Ui.Reset()
                       Open(Of FrmSwitch)(AddressOf Main.RadMenuItem3.PerformClick,
                           Sub(s)
                               s.DrpManategh.SelectedIndex = s.DrpManategh.FindString("منطقه سه")
                               Assert.Equal("ناحیه سه", s.DrpNavahi.Text)
                               Assert.Equal("شرکت سه", s.DrpSherkat.Text)
                               s.BtnLogin.PerformClick()
                           End Sub)
                       Assert.Equal(3, Main.Current_Manategh_ID)
                       Assert.Equal("ناحیه سه", Main.Current_Navahi_title)
                       Assert.Equal(Main.Current_Profile_ID, Main.My_ACL.Currnent_Profile_ID)
                       Assert.Contains("منطقه سه", Main.RadLabelElement2.Text)
                   Finally
                       ' The administrator keeps one profile, so the other tests log in without the switch.
                       Db.Query("DELETE FROM Profile_Tbl WHERE Nahiye_ID=@p0", zone)
                   End Try
               End Sub)
    End Sub
End Class
