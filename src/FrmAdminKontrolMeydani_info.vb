' Shows the field values and photos recorded under an earlier archive (mojri_Archive_ID) for one
' activity, and saves the user's own values and photos under a new archive ID. On load it builds
' one group box per section, fills it with check boxes, radio buttons and text boxes pre-filled
' from the earlier archive, and shows that archive's stored images. Camera shots get a caption
' strip, are written to the Temp folder and listed in Arr_Image_Index. Saving writes the archive
' row, then one value row per "CTL" control, then copies each listed photo into the Files folder
' and records it. All saved rows share Nazer_Archive_ID.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Public Class FrmAdminKontrolMeydani_info
    ''' <summary>
    ''' Activity whose sections and fields are loaded. Design_Groups and show_fields pass it to the
    ''' database.
    ''' </summary>
    Public This_Faaliyat_ID As Integer = 23
    Public Dastour_ID As Guid
    ''' <summary>
    ''' Archive whose stored field values pre-fill the generated controls and whose images show in
    ''' Panel_mojri_image. It is never written to.
    ''' </summary>
    Public mojri_Archive_ID As Guid
    ''' <summary>
    ''' Only read into the error message of Save_field_Value.
    ''' </summary>
    Public Tedade_Akse_Morede_niyaz As Integer = 0
    Public Form_Title As String = ""
    Public PM_Code As String
    ''' <summary>
    ''' Fresh GUID made on each load. It keys the archive row, every Field_Value_Tbl row and every
    ''' image row written by this form instance.
    ''' </summary>
    Private Nazer_Archive_ID As Guid
    ''' <summary>
    ''' Set by Insert_into_Archive when its insert throws. BtnSave_Click resets it before the call
    ''' and checks it after.
    ''' </summary>
    Private Insert_Failed As Boolean = False
    ''' <summary>
    ''' Y position for the next section group box inside Panel_Mojri. Starts at 257, and design
    ''' grows it by each group's height plus a 15-pixel gap, so groups stack downward in the order
    ''' they are built.
    ''' </summary>
    Private Last_group_height As Integer = 257
    ''' <summary>
    ''' Persian date and HH:mm time when the form opened. Insert_into_Archive uses them as the start
    ''' of the work period and as the base of the elapsed-time values.
    ''' </summary>
    Private Open_page_Datea As String
    Private Open_page_time As String
    Private Today_Date As String
    Dim objPersian As PersianCalendar = New PersianCalendar
    ''' <summary>
    ''' X offset of the next thumbnail. Both image display methods reset it to 0 and move it 205
    ''' pixels per picture.
    ''' </summary>
    Private indpic As Integer = 10
    Private indpic_nazer As Integer = 10
    ''' <summary>
    ''' GUID names (without extension) of photos taken in this session, in capture order, with 101
    ''' slots (0 to 100). An unset slot compares equal to "" in VB, so the first empty slot marks
    ''' the end of the list for every loop over it.
    ''' </summary>
    Dim Arr_Image_Index(100) As String

    Private Sub FrmAdminKontrolMeydani_info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The new archive ID must exist before any save. Fill_Page_lables must also run before
        ' Design_Groups, because it records the open date and time.
        Nazer_Archive_ID = Guid.NewGuid()
        Fill_Page_lables()
        Design_Groups()
        show_image()
    End Sub
    Private Sub Fill_Page_lables()
        Today_Date = Create_Date()
        LblDate.Text = "تاریخ : " & Today_Date
        LblFaaliyat.Text = Form_Title
        LblPMcode.Text = "شماره اشتراک : " & PM_Code
        ' Hour and minute are not zero-padded here, so 9:05 shows as 9:5. Open_page_time below
        ' uses HH:mm and would be "09:05".
        LblTime.Text = "ساعت : " & Now.Hour & ":" & Now.Minute
        Dim t As DateTime = DateTime.Now
        Dim des As String = "HH:mm"
        Open_page_Datea = Create_Date()
        Open_page_time = t.ToString(des)
    End Sub

    ''' <summary>
    ''' Builds today's date in the Persian calendar as year/month/day, padding month and day to two
    ''' digits. For example, year 1402, month 7, day 3 gives "1402/07/03". On an exception it shows
    ''' the message and returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim Year As String
            Dim Month As String
            Dim Day As String
            Dim Month_static As String
            Dim Day_static As String
            Year = objPersian.GetYear(Date.Now.Date)
            Month = objPersian.GetMonth(Date.Now.Date)
            If Month.ToString.Length < 2 Then
                Month_static = "0" & Month
            Else
                Month_static = Month
            End If
            Day = objPersian.GetDayOfMonth(Date.Now.Date)
            If Day.ToString.Length < 2 Then
                Day_static = "0" & Day
            Else
                Day_static = Day
            End If
            Return (Year & "/" & Month_static & "/" & Day_static)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The archive row is written first because the field and image rows that follow carry its
    ''' Nazer_Archive_ID. If it fails the save stops and the form stays open; after it the form closes
    ''' whether or not each step succeeded, since every step shows its own errors and returns.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Insert_Failed = False
        Insert_into_Archive()
        If Insert_Failed Then Exit Sub
        Save_field_Value()
        Save_Images()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fetches every section of This_Faaliyat_ID and builds one group box per section row, in row
    ''' order, through show_fields and design. Any failure shows a single generic message and stops
    ''' the remaining sections.
    ''' </summary>
    Private Sub Design_Groups()
        Dim objBakhshTbl As New ClsBakhsh_Tbl
        Dim DT As New DataTable
        Try
            objBakhshTbl.Faaliyat_ID = This_Faaliyat_ID
            DT = objBakhshTbl.Fun_Bakhsh_Tbl_Select_ALL
            For i As Integer = 0 To DT.Rows.Count - 1
                ' Bakhsh_ID is passed as a string and converted implicitly to show_fields' Integer
                ' parameter.
                show_fields(DT.Rows(i)("Bakhsh_ID").ToString, DT.Rows(i)("Bakhsh_Title").ToString)
            Next
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the stored procedure for this activity and section to get that section's field rows,
    ''' then passes them to design. The connection is closed in Finally even if design throws.
    ''' </summary>
    Public Sub show_fields(ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Dim dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim callbackOK As Boolean = False
        Try
            con.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = con
            cmd.CommandText = "StoredProcedure6"
            cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = This_Faaliyat_ID
            cmd.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = Bakhsh
            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)
            design(dt, Bakhsh, Bakhsh_Title)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Creates a group box for one section at Last_group_height and lays out its fields in rows of
    ''' three. The slots sit at x = 400, 200 and 0, stepping down 200 per field; after x = 0 the
    ''' next row starts at x = 400, 30 pixels lower. Each control is named "CTL" plus its
    ''' Faaliyat_Fields_ID, which Save_field_Value relies on.
    ''' </summary>
    Public Sub design(ByVal DT As DataTable, ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Try
            Dim location_x As Integer = 400
            Dim location_y As Integer = 30
            Dim Value As String = ""
            Dim Group As New Telerik.WinControls.UI.RadGroupBox
            Group.Name = "GRP" & Bakhsh
            Group.Text = Bakhsh_Title
            Group.Location = New Point(15, Last_group_height)
            Group.RightToLeft = Windows.Forms.RightToLeft.Yes
            Group.Size = New Size(600, 50)
            Group.Font = New Font("tahoma", 10)
            Panel_Mojri.Controls.Add(Group)
            For i As Integer = 0 To DT.Rows.Count - 1
                Select Case DT.Rows(i)("Field_Type").ToString
                    ' Field_Type 1 is a check box, 2 a radio button and 3 a text box. Any other
                    ' type adds no control but still takes up a layout slot, because the position
                    ' step below runs for every row.
                    Case 1
                        Dim chk As New CheckBox
                        chk.Name = "CTL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        chk.Text = ""
                        chk.Location = New Point(location_x + 85, location_y)
                        chk.RightToLeft = RightToLeft.No
                        chk.Size = New Size(15, 15)
                        chk.Cursor = Cursors.Hand
                        ' Pre-fills from the value stored for this field under mojri_Archive_ID. A
                        ' stored "1" means checked.
                        Value = Get_Value(mojri_Archive_ID, DT.Rows(i)("Faaliyat_Fields_ID").ToString)
                        If Value = 1 Then
                            chk.Checked = True
                        Else
                            chk.Checked = False
                        End If
                        Dim lbl As New Label
                        lbl.Name = "LBL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        lbl.Text = DT.Rows(i)("Field").ToString
                        lbl.Location = New Point(location_x + 100, location_y)
                        lbl.AutoSize = True
                        Group.Controls.Add(chk)
                        Group.Controls.Add(lbl)

                    ' All radio buttons of one section share the same group box as their
                    ' container, so in WinForms checking one clears the others. Each is still
                    ' saved as its own 1 or 0.
                    Case 2
                        Dim rb As New RadioButton
                        rb.Name = "CTL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        rb.Text = ""
                        rb.Location = New Point(location_x + 85, location_y)
                        rb.RightToLeft = RightToLeft.No
                        rb.Size = New Size(15, 15)
                        rb.Cursor = Cursors.Hand
                        Value = Get_Value(mojri_Archive_ID, DT.Rows(i)("Faaliyat_Fields_ID").ToString)
                        If Value = "1" Then
                            rb.Checked = True
                        Else
                            rb.Checked = False
                        End If
                        Dim lbl As New Label
                        lbl.Name = "LBL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        lbl.Text = DT.Rows(i)("Field").ToString
                        lbl.Location = New Point(location_x + 100, location_y)
                        lbl.AutoSize = True
                        Group.Controls.Add(rb)
                        Group.Controls.Add(lbl)

                    Case 3
                        Dim txt As New TextBox
                        txt.Name = "CTL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        txt.Text = ""
                        txt.Location = New Point(location_x + 10, location_y)
                        txt.RightToLeft = RightToLeft.Yes
                        txt.Size = New Size(90, 20)
                        txt.Text = Get_Value(mojri_Archive_ID, DT.Rows(i)("Faaliyat_Fields_ID").ToString)
                        Dim lbl As New Label
                        lbl.Name = "LBL" & DT.Rows(i)("Faaliyat_Fields_ID").ToString
                        lbl.Text = DT.Rows(i)("Field").ToString & " :"
                        ' The text box label gets a " :" suffix and sits 3 pixels lower than the
                        ' check and radio labels so it lines up with the taller text box.
                        lbl.Location = New Point(location_x + 100, location_y + 3)
                        lbl.AutoSize = True
                        Group.Controls.Add(txt)
                        Group.Controls.Add(lbl)

                End Select
                If location_x = 0 Then
                    location_x = 400
                    location_y = location_y + 30
                Else
                    location_x = location_x - 200
                End If
            Next
            ' Height is the last row's y plus 40. For example, four fields end at y = 60, so the
            ' height is 100 and the next group starts 115 pixels lower. Exactly three fields also
            ' end at y = 60, because the wrap runs after the third field.
            Group.Height = location_y + 40
            Last_group_height = Last_group_height + Group.Height + 15
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the Value column of the first row stored for this archive and field. When no row
    ''' exists, Rows(0) throws, the message is shown and the function returns Nothing.
    ''' </summary>
    Private Function Get_Value(ByVal Archive_ID As Guid, ByVal Faaliyat_Fields_ID As Integer) As String
        Dim objField_Value_Tbl As New ClsField_Value_Tbl
        Dim dt As New DataTable
        Try
            dt = objField_Value_Tbl.Sub_Field_Value_Tbl_GetValue(Archive_ID, Faaliyat_Fields_ID)
            Return (dt.Rows(0)("Value").ToString())
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the archive row under Nazer_Archive_ID. The start date and time come from the page
    ''' opening and the end from the moment of saving. The elapsed minutes and total are computed by
    ''' ClsDif_min from the open date and time. Vaziyat, Mane_Darad, Code_Mane_ID and Type are fixed
    ''' values on every save.
    ''' </summary>
    Public Sub Insert_into_Archive()
        Dim dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Try
            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"
            cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Nazer_Archive_ID
            cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            cmd.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = Open_page_Datea
            cmd.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = Create_Date()
            Dim t As DateTime = DateTime.Now
            Dim des As String = "HH:mm"
            t.ToString(des)
            cmd.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = Open_page_time
            cmd.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = t.ToString(des)
            cmd.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = Val(ClsDif_min.Tafazol_be_Daghighe(Open_page_Datea, Open_page_time))
            cmd.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = ClsDif_min.Tafazol_koli(Open_page_Datea, Open_page_time)
            cmd.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = 2
            cmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = 0
            cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = 1
            cmd.Parameters.Add("@Type", SqlDbType.Bit).Value = 1
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' BtnSave_Click reads this flag and skips the field and image saves, so no child rows
            ' are written without their archive row.
            Insert_Failed = True
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Walks each RadGroupBox in Panel_Mojri whose name starts with "GRP", and each child whose
    ''' name starts with "CTL". Labels ("LBL") are skipped. The field ID is the name after the
    ''' three-letter prefix. Check boxes and radio buttons save 1 or 0, and text boxes save their
    ''' text. The first exception stops the walk; values already inserted stay in the database.
    ''' </summary>
    Private Sub Save_field_Value()
        Dim str As String
        Dim ctrl As Control
        Dim chk As CheckBox
        Dim rd As RadioButton
        Dim txt As TextBox
        Try
            For Each ctrl In Panel_Mojri.Controls
                str = str & "-----------------------" & vbNewLine
                str = str & ctrl.GetType.Name.ToString & vbNewLine
                If ctrl.GetType.Name.ToString = "RadGroupBox" Then
                    ' Substring(0, 3) throws on a name shorter than three characters, which lands
                    ' in the catch and ends the whole save of field values.
                    If ctrl.Name.ToString.Substring(0, 3) = "GRP" Then
                        str = str & ctrl.Name.ToString & vbNewLine
                        For Each c As Control In ctrl.Controls
                            If c.Name.ToString.Substring(0, 3) = "CTL" Then
                                str = str & ">>" & c.Name.ToString & vbNewLine
                                Select Case c.GetType.Name.ToString
                                    Case "CheckBox"
                                        chk = c
                                        If chk.Checked = True Then
                                            Value_Insert_Update(c.Name.ToString.Substring(3), 1)
                                        Else
                                            Value_Insert_Update(c.Name.ToString.Substring(3), 0)
                                        End If
                                    Case "RadioButton"
                                        rd = c
                                        If rd.Checked = True Then
                                            Value_Insert_Update(c.Name.ToString.Substring(3), 1)
                                        Else
                                            Value_Insert_Update(c.Name.ToString.Substring(3), 0)
                                        End If
                                    Case "TextBox"
                                        txt = c
                                        Value_Insert_Update(c.Name.ToString.Substring(3), txt.Text)
                                End Select
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت اطلاعات جعبه متن" & Tedade_Akse_Morede_niyaz & "ثبت اطلاعات")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one Field_Value_Tbl row under Nazer_Archive_ID on its own connection. It never
    ''' updates an existing row. The string field ID is converted to BigInt when the parameter is
    ''' sent.
    ''' </summary>
    Public Sub Value_Insert_Update(ByVal Faaliyat_Fields_ID As String, ByVal Values As String)
        Dim dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Try
            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
            cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID
            cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Nazer_Archive_ID
            cmd.Parameters.Add("@Value", SqlDbType.NVarChar, 100).Value = Values
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' For each photo listed in Arr_Image_Index, copies Temp\&lt;name&gt;.jpg to
    ''' &lt;PathFile&gt;\Files\&lt;name&gt;.jpg, overwriting any file there, and inserts a row
    ''' linking that GUID to Nazer_Archive_ID. PathFile comes from the registry settings read by
    ''' GetSetting. The first failed copy or insert stops the remaining photos, and the success
    ''' message then does not appear.
    ''' </summary>
    Private Sub Save_Images()
        Dim dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim di As New IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim diar1 As IO.FileInfo() = di.GetFiles()
        Try
            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            For i As Integer = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then
                    Exit For
                Else
                    Dim ImageName As String = Arr_Image_Index(i).ToString
                    Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Temp\" & Arr_Image_Index(i).ToString & ".jpg", Path & "\Files\" & ImageName & ".jpg", True)
                    cmd = New SqlCommand
                    cmd.Connection = con
                    ' The file name is the GUID made at capture time, so parsing it back gives the
                    ' image row's key.
                    Dim ID_Guid As Guid = New Guid(ImageName)
                    cmd.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID,ID) values (@File_Sampashi_Shostesho_ID,@Archive_ID,@ID) "
                    cmd.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier).Value = ID_Guid
                    cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Nazer_Archive_ID
                    ' The sequence number 1, 2, 3… keeps capture order; show_image sorts by this
                    ' column when reading images back.
                    cmd.Parameters.Add("@ID", SqlDbType.BigInt).Value = i + 1
                    cmd.ExecuteNonQuery()
                End If
            Next
            MsgBox("اطلاعات با موفقیت در بانک اطلاعاتی ثبت شد", MsgBoxStyle.Information, "ثبت فیلد ها")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' After the camera dialog returns OK, takes the image in Pic_Take and flips it with
    ''' RotateFlip, which changes that image object itself. It then draws the image onto a bitmap 50
    ''' pixels taller and writes a white caption (PM code, date, time, activity) in a 30-pixel band
    ''' below the picture. The result is saved to Temp under a new GUID, listed in Arr_Image_Index,
    ''' and the Panel1 thumbnails are rebuilt.
    ''' </summary>
    Private Sub BtnShowCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowCamera.Click
        Try
            FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.بازرس
            If FrmCamera.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim font As Font = New Font("tahoma", 14, FontStyle.Bold)
                Dim img As Image = Pic_Take.BackgroundImage
                img.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipX)
                Dim b As Bitmap = New Bitmap(img.Width, img.Height + 50)
                Dim g As Graphics = Graphics.FromImage(b)
                Dim filename As Guid
                Dim Text As String
                filename = Guid.NewGuid()
                g.DrawImageUnscaled(img, 0, 0)
                Text = "PM : " & PM_Code & "          تاریخ : " & Today_Date & "          ساعت : " & Now.Hour & ":" & Now.Minute & "          فعایت : " & Form_Title
                g.DrawString(Text, font, Brushes.White, New RectangleF(0, img.Height, img.Width, 30))
                b.Save(IO.Path.Combine(Application.StartupPath, "Temp", filename.ToString & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                Add_Image_into_Array(filename.ToString)
                FrmCamera.Dispose()
                Delete_PicturBox()
                Show_All_Image_From_Temp()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the name in the first empty slot. If all 101 slots are taken, the loop ends and the
    ''' name is not recorded, so Save_Images never copies that photo.
    ''' </summary>
    Private Sub Add_Image_into_Array(ByVal ImageName As String)
        Try
            For i As Integer = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then
                    Arr_Image_Index(i) = ImageName
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds Panel1 from Arr_Image_Index in order. Each photo becomes a 200×150 stretched
    ''' thumbnail placed 205 pixels after the previous one and named by its GUID, so picnazer_Click
    ''' can find its file.
    ''' </summary>
    Private Sub Show_All_Image_From_Temp()
        Dim di As New IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim diar1 As IO.FileInfo() = di.GetFiles()
        Dim fs As FileStream
        Dim pic_NAsab As New PictureBox
        Try
            indpic = 0
            For i As Integer = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then
                    Exit For
                End If
                Dim p As New PictureBox
                p.Name = Arr_Image_Index(i).ToString
                p.Size = New System.Drawing.Size(200, 150)
                p.Location = New Point(indpic, 0)
                ' The file is opened read-only and its stream is closed right after the image is
                ' read from it.
                fs = New FileStream(Application.StartupPath & "\Temp\" & Arr_Image_Index(i).ToString & ".jpg", FileMode.Open, FileAccess.Read)
                p.Image = System.Drawing.Bitmap.FromStream(fs)
                fs.Close()
                pic_NAsab.Image = pic_NAsab.Image
                p.SizeMode = PictureBoxSizeMode.StretchImage
                p.BorderStyle = BorderStyle.FixedSingle
                Panel1.Controls.Add(p)
                indpic = indpic + 200 + 5
                AddHandler p.Click, AddressOf Me.picnazer_Click

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens FrmShow_SelectedImage for the clicked thumbnail's GUID. On OK, it rebuilds Panel1 from
    ''' Arr_Image_Index, so only names still listed there reappear.
    ''' </summary>
    Private Sub picnazer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim picB As PictureBox = CType(sender, PictureBox)
        Try
            FrmShow_SelectedImage.fileName = picB.Name.ToString
            If FrmShow_SelectedImage.ShowDialog = Windows.Forms.DialogResult.OK Then
                Delete_PicturBox()
                Show_All_Image_From_Temp()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Counts the controls first, then removes index 0 that many times. Removing items while
    ''' enumerating the same Controls collection would break the For Each. The typed loop variable
    ''' expects every control in Panel1 to be a PictureBox.
    ''' </summary>
    Private Sub Delete_PicturBox()
        Try
            Dim cnt As Integer
            For Each p As PictureBox In Panel1.Controls
                cnt += 1
            Next
            For i As Integer = 0 To cnt - 1
                Panel1.Controls.RemoveAt(0)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the image rows stored for mojri_Archive_ID, sorted by their sequence ID, and shows
    ''' them only when at least one row exists. The overload below therefore never gets an empty
    ''' table.
    ''' </summary>
    Private Sub show_image()
        Dim dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim callbackOK As Boolean = False
        Try
            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "SELECT * FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID=@Archive_ID order by ID"
            cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = mojri_Archive_ID
            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                Show_All_Image_From_Temp(dt)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Shows each stored image as a thumbnail in Panel_mojri_image, read from
    ''' &lt;PathFile&gt;\Files. Each thumbnail is named with its ".JPG" file name, so pic_Click can
    ''' open it directly. After the loop, the last image in the sorted order is shown zoomed in
    ''' PictureBox1.
    ''' </summary>
    Private Sub Show_All_Image_From_Temp(ByVal DT As DataTable)
        Dim imgeName As String
        Dim picNasab As New PictureBox
        Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Try

            indpic = 0
            For i As Integer = 0 To DT.Rows.Count - 1
                Dim p As New PictureBox
                imgeName = DT.Rows(i)("File_Sampashi_Shostesho_ID").ToString & ".JPG"
                p.Name = imgeName
                p.Size = New System.Drawing.Size(200, 150)
                p.Location = New Point(indpic, 0)
                p.Image = Image.FromStream(New FileStream(Path + "\Files\" + imgeName, FileMode.Open, FileAccess.Read))
                picNasab.Image = picNasab.Image
                p.SizeMode = PictureBoxSizeMode.StretchImage
                p.BorderStyle = BorderStyle.FixedSingle
                Panel_mojri_image.Controls.Add(p)
                indpic = indpic + 200 + 5
                AddHandler p.Click, AddressOf Me.pic_Click

            Next
            ' imgeName still holds the last row's file name from the loop.
            Dim fs As New FileStream(Path + "\Files\" + imgeName, FileMode.Open, FileAccess.Read)
            PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromStream(fs)
            PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
            fs.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the clicked stored image full size in PictureBox1. The PictureBox name already
    ''' includes the extension, so it is appended directly to the Files folder path.
    ''' </summary>
    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim picB As PictureBox = CType(sender, PictureBox)
        Try
            Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            Dim fs As New FileStream(Path + "\Files\" + picB.Name.ToString, FileMode.Open, FileAccess.Read)
            PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromStream(fs)
            fs.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
