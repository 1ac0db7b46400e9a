' Shows the check box and radio button fields of one spraying or washing record, read from the
' database, and for an inspector also lets them take photos and save a new record. Load builds the
' fields in three sections by calling show_fields, which fills the shared DT_KarmandValues table
' and calls design to add controls to Group1, Group2 or Group3. The click handlers write each
' change back into DT_KarmandValues. BtnSave_Click then copies that table and the photos waiting
' in the Temp folder under the new Bazres_Archive_ID. Insert_into_Archive must succeed before any
' of those rows are written.
Imports Telerik.WinControls.UI.Localization
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing
Imports System.Globalization


Public Class FrmSampashi_Shostesho_show_info


    ''' <summary>
    ''' Picks the activity. It sets the label text and the activity name that Load passes to
    ''' show_fields.
    ''' </summary>
    Public Enum Enum_formType As Byte
        سم_پاشی = 1
        شستشو = 2
    End Enum

    ''' <summary>
    ''' Decides whether the field controls are enabled and whether the photo area and Save button
    ''' are shown.
    ''' </summary>
    Public Enum Enum_user As Int16
        بازرس = 1
        مدیر = 2
    End Enum


    ''' <summary>
    ''' Matches the Bakhsh numbers 1 to 3 that Load passes to show_fields, so design can cast the
    ''' integer and pick the group box.
    ''' </summary>
    Public Enum enum_bakhsh As Byte
        وضعیت_شبکه = 1
        وضعیت_منهول = 2
        وضعیت_انشعاب = 3

    End Enum


    ''' <summary>
    ''' Load reads the public fields below, so a caller has to set them before the form is shown for
    ''' them to take effect.
    ''' </summary>
    Public FormType As Enum_formType = Enum_formType.سم_پاشی
    ''' <summary>
    ''' Archive record being displayed. Every read (fields, field lists, stored photos) is filtered
    ''' by this ID.
    ''' </summary>
    Public Karmand_Archive_ID As Guid
    ''' <summary>
    ''' New key made on each Load. Save writes the archive row, the field values and the photo rows
    ''' under it, which keeps them apart from the record being viewed.
    ''' </summary>
    Dim Bazres_Archive_ID As Guid
    Public Bazres_Dastour_ID As Guid
    ''' <summary>
    ''' X offset of the next picture box in a photo strip. Each box is 200 wide with a 5 gap, so
    ''' boxes sit at 0, 205, 410 and so on.
    ''' </summary>
    Dim indpic As Integer = 10
    Public UserType As Enum_user = Enum_user.مدیر
    Dim Today_Date As String
    Dim objPersian As New PersianCalendar()
    Dim PM_Code As String
    ''' <summary>
    ''' Collects the field rows of all three sections, because each show_fields call appends to it.
    ''' The click handlers edit its Value column, and Save writes every row.
    ''' </summary>
    Dim DT_KarmandValues As New DataTable
    ''' <summary>
    ''' Start date and time captured when the form opens. Insert_into_Archive stores them as the
    ''' start and uses them to work out the time spent.
    ''' </summary>
    Dim Open_Page_Date As String
    Dim Open_Page_Time As String

    Private Sub FrmSampashi_Shostesho_show_info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default

        Dim Format As String = "HH:mm"
        Dim date1 As Date = Date.Now
        Bazres_Archive_ID = Guid.NewGuid
        Open_Page_Date = Create_Date()
        Open_Page_Time = date1.ToString(Format)
        Today_Date = Create_Date()
        LblDate.Text = "تاریخ : " & Today_Date
        ' Sets the activity label only. The activity name for the field query is chosen separately
        ' in the Select Case below.
        If FormType = Enum_formType.سم_پاشی Then
            LblFaaliyat.Text = "فعالیت : سمپاشی"
        Else
            LblFaaliyat.Text = "فعالیت : شستشو"
        End If
        LblPMcode.Text = "کد PM : " & PM_Code


        LblTime.Text = "ساعت : " & DateAndTime.Now.Hour & ":" & DateAndTime.Now.Minute

        ' Each call appends a section's controls and sets that group's height. This has to finish
        ' before the groups are stacked below.
        Select Case FormType
            Case Enum_formType.سم_پاشی  '' سم پاشی
                show_fields("سم پاشی", 1)
                show_fields("سم پاشی", 2)
                show_fields("سم پاشی", 3)
            Case Enum_formType.شستشو   '' شستشو
                show_fields("شستشو", 1)
                show_fields("شستشو", 2)
                show_fields("شستشو", 3)
        End Select

        ' Stacks the groups 20 pixels apart, using the heights that design has just set.
        Group2.Top = Group1.Top + Group1.Height + 20
        Group3.Top = Group2.Top + Group2.Height + 20

        If UserType = Enum_user.بازرس Then
            GroupImages.Top = Group3.Top + Group3.Height + 20
            GroupImages.Visible = True
            BtnSave.Visible = True
        Else
            GroupImages.Visible = False
            BtnSave.Visible = False
        End If

        show_image()
    End Sub
    ''' <summary>
    ''' Builds the current Persian calendar date as year/month/day, with month and day padded to two
    ''' digits: month 3 and day 7 become 03 and 07. If the calendar throws, the message is shown and
    ''' Nothing is returned.
    ''' </summary>
    Function Create_Date() As String
        Dim StrDate As String
        Try
            Dim year As String = objPersian.GetYear(Date.Now.Date)
            Dim month As String = objPersian.GetMonth(Date.Now.Date)
            Dim Moh As String
            If month.ToString.Length < 2 Then
                Moh = "0" & month
            Else
                Moh = month
            End If

            Dim rooz As String = objPersian.GetDayOfMonth(Date.Now.Date)
            Dim Ro As String
            If rooz.ToString.Length < 2 Then
                Ro = "0" & rooz
            Else
                Ro = rooz
            End If
            StrDate = year & "/" & Moh & "/" & Ro
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Create_Date = StrDate
    End Function

    ''' <summary>
    ''' Click fires after the check box has already toggled, so Checked is the new state. The
    ''' control's Name holds its Faaliyat_Fields_ID, set in design, and Val turns it back into a
    ''' number.
    ''' </summary>
    Private Sub Chk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim value As Boolean = True
        Try
            If chk.Checked = True Then
                value = True
            Else
                value = False
            End If

            Update_Values(Val(chk.Name), value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like a radio group over the stored fields. Fields_list returns the rows that go with
    ''' the clicked field, and every one of them is reset to False. Only after that is the clicked
    ''' field set to True, so it is not overwritten by the reset.
    ''' </summary>
    Private Sub Rbn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim rbn As RadioButton = CType(sender, RadioButton)
        Dim value As Boolean = True
        Dim DT As New DataTable
        Try
            ' The Name string is converted implicitly to the Integer parameter. If Fields_list
            ' fails it returns Nothing, and the loop below then throws into this handler's Catch.
            DT = Fields_list(rbn.Name.ToString)

            For i As Integer = 0 To DT.Rows.Count - 1
                Update_Values(DT.Rows(i).Item("Faaliyat_Fields_ID").ToString, False)
            Next
            Update_Values(Val(rbn.Name), True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets Value on the first row whose Faaliyat_Fields_ID matches numerically; both sides go
    ''' through Val, so "12" and 12 match. If no row matches, nothing changes.
    ''' </summary>
    Public Sub Update_Values(Faaliyat_Fields_ID As String, Values As Boolean)
        Try
            For i As Integer = 0 To DT_KarmandValues.Rows.Count - 1
                If Val(Faaliyat_Fields_ID) = Val(DT_KarmandValues.Rows(i).Item("Faaliyat_Fields_ID")) Then
                    DT_KarmandValues.Rows(i).Item("Value") = Values
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs the Fields_list stored procedure for the displayed archive and one field ID. On an
    ''' error the message is shown and the function returns Nothing.
    ''' </summary>
    Public Function Fields_list(Faaliyat_Fields_ID As Integer) As DataTable
        Dim DT As New DataTable
        Dim _Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _Cmd As New SqlCommand
        Dim _Adp As New SqlDataAdapter

        Try
            _Con.Open()

            _Cmd.CommandType = CommandType.StoredProcedure
            _Cmd.Connection = _Con


            _Cmd.CommandText = "Fields_list"

            _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Karmand_Archive_ID
            _Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID

            _Adp.SelectCommand = _Cmd
            _Adp.SelectCommand.ExecuteNonQuery()
            _Adp.Fill(DT)
            Fields_list = DT
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If _Con.State = ConnectionState.Open Then
                _Con.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Loads one section's fields for the displayed archive. The same adapter fills two tables:
    ''' DT_KarmandValues gathers rows across all calls, and the local DT holds only this section for
    ''' design to lay out.
    ''' </summary>
    Public Sub show_fields(Faaliyate_Title As String, Bakhsh As Integer)
        Dim DT As New DataTable


        Dim _Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _Cmd As New SqlCommand
        Dim _Adp As New SqlDataAdapter
        Dim clicked As Boolean = False


        Try

            _Con.Open()

            _Cmd.CommandType = CommandType.StoredProcedure
            _Cmd.Connection = _Con


            _Cmd.CommandText = "StoredProcedure16"

            _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Karmand_Archive_ID
            _Cmd.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = Bakhsh

            _Adp.SelectCommand = _Cmd
            _Adp.SelectCommand.ExecuteNonQuery()
            _Adp.Fill(DT_KarmandValues)
            _Adp.Fill(DT)
            design(DT, CType(Bakhsh, enum_bakhsh))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If _Con.State = ConnectionState.Open Then
                _Con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adds one control per row to the section's group box, three per row from right to left. X
    ''' steps 450, 250, 50, then returns to 450 with Y 40 lower. For four rows the controls sit at
    ''' (450,50), (250,50), (50,50) and (450,90). The group height then becomes 90+50=140.
    ''' </summary>
    Public Sub design(DT As DataTable, Bakhsh As enum_bakhsh)
        Try
            Dim X As Integer = 450
            Dim Y As Integer = 50


            For i As Integer = 0 To DT.Rows.Count - 1

                ' A Field_Type of 1 gives a check box, and any other value gives a radio button.
                If DT.Rows(i).Item("Field_Type") = 1 Then ' check box
                    Dim chk As New CheckBox
                    ' The ID is kept in Name so the click handlers can find the matching
                    ' DT_KarmandValues row.
                    chk.Name = DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                    chk.Text = DT.Rows(i).Item("Field").ToString
                    chk.Location = New Point(X, Y)
                    chk.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    chk.Size = New Size(150, 30)

                    ' For a manager the control is disabled and gets no handler, so values cannot
                    ' be changed from this form.
                    If UserType = Enum_user.مدیر Then
                        chk.Enabled = False
                    Else
                        chk.Enabled = True
                        AddHandler chk.Click, AddressOf Chk_Click
                    End If
                    If DT.Rows(i).Item("Value") = 1 Then
                        chk.Checked = True
                    Else
                        chk.Checked = False
                    End If
                    If Bakhsh = enum_bakhsh.وضعیت_شبکه Then
                        Group1.Controls.Add(chk)
                    ElseIf Bakhsh = enum_bakhsh.وضعیت_منهول Then
                        Group2.Controls.Add(chk)
                    ElseIf Bakhsh = enum_bakhsh.وضعیت_انشعاب Then
                        Group3.Controls.Add(chk)
                    End If

                Else 'radio button
                    Dim rbn As New RadioButton
                    rbn.Name = DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                    rbn.Text = DT.Rows(i).Item("Field").ToString
                    rbn.Location = New Point(X, Y)
                    rbn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    rbn.Size = New Size(150, 30)

                    If UserType = Enum_user.مدیر Then
                        rbn.Enabled = False
                    Else
                        rbn.Enabled = True
                        AddHandler rbn.Click, AddressOf Rbn_Click
                    End If

                    If DT.Rows(i).Item("Value") = 1 Then
                        rbn.Checked = True
                    Else
                        rbn.Checked = False
                    End If

                    If Bakhsh = enum_bakhsh.وضعیت_شبکه Then
                        Group1.Controls.Add(rbn)
                    ElseIf Bakhsh = enum_bakhsh.وضعیت_منهول Then
                        Group2.Controls.Add(rbn)
                    ElseIf Bakhsh = enum_bakhsh.وضعیت_انشعاب Then
                        Group3.Controls.Add(rbn)
                    End If

                End If

                ' Once X has dropped below 200 (after the third column), the next control starts a
                ' new line.
                If X < 200 Then
                    X = 450
                    Y += 40
                Else
                    X -= 200
                End If

            Next

            ' Y is the top of the last line of controls, plus 50 to leave room for it.
            If Bakhsh = enum_bakhsh.وضعیت_شبکه Then
                Group1.Height = Y + 50
            ElseIf Bakhsh = enum_bakhsh.وضعیت_منهول Then
                Group2.Height = Y + 50
            ElseIf Bakhsh = enum_bakhsh.وضعیت_انشعاب Then
                Group3.Height = Y + 50
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the photo rows stored for the displayed archive. The strip is built only when at least
    ''' one row exists.
    ''' </summary>
    Private Sub show_image()
        Dim DT As New DataTable
        Dim _Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _Cmd As New SqlCommand
        Dim _Adp As New SqlDataAdapter
        Dim clicked As Boolean = False
        Try
            _Con.Open()

            _Cmd.CommandType = CommandType.Text
            _Cmd.Connection = _Con

            _Cmd.CommandText = "SELECT * FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID=@Archive_ID"

            _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Karmand_Archive_ID
            _Adp.SelectCommand = _Cmd

            _Adp.SelectCommand.ExecuteNonQuery()
            _Adp.Fill(DT)
            If DT.Rows.Count > 0 Then
                Show_All_Image_From_Temp(DT)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If _Con.State = ConnectionState.Open Then
                _Con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a strip in Panel1 from the photos in the shared folder, which is read from the
    ''' registry setting PathFile. Each file is "&lt;File_Sampashi_Shostesho_ID&gt;.JPG" under its
    ''' Files subfolder, and the box Name keeps that file name for pic_Click_Modir.
    ''' </summary>
    Private Sub Show_All_Image_From_Temp(DT As DataTable)
        Dim path As String
        Dim PB As New PictureBox
        Dim namef As String
        Dim stream As System.IO.FileStream

        path = GetSetting(appname:="Vista_proj_1", section:="MySettings", key:="PathFile", [default]:="")
        Try
            ' The strip restarts at X 0 each time this runs.
            indpic = 0
            For i As Integer = 0 To DT.Rows.Count - 1
                Dim PB2 As New PictureBox
                namef = DT.Rows(i).Item("File_Sampashi_Shostesho_ID").ToString & ".JPG"
                PB2.Name = namef
                PB2.Size = New System.Drawing.Size(200, 150)
                PB2.Location = New System.Drawing.Point(indpic, 0)

                PB2.Image = Image.FromStream(New System.IO.FileStream(path & "\Files\" & namef, System.IO.FileMode.Open, System.IO.FileAccess.Read))
                PB.Image = PB.Image

                PB2.SizeMode = PictureBoxSizeMode.StretchImage
                PB2.BorderStyle = BorderStyle.FixedSingle
                Panel1.Controls.Add(PB2)
                indpic = indpic + 200 + 5
                AddHandler PB2.Click, AddressOf pic_Click_Modir

            Next
            ' After the loop, namef holds the last row's file name, so that photo is shown as the
            ' large preview in PictureBox1.
            stream = New System.IO.FileStream(path & "\Files\" & namef, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBox1.BackgroundImage = Image.FromStream(stream)
            stream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the viewer dialog on the Temp file named by the box. Disposing the default form
    ''' instance means the next access creates a fresh one.
    ''' </summary>
    Private Sub pic_Click_Bazras(sender As Object, e As EventArgs)
        Dim PB As PictureBox = CType(sender, PictureBox)
        Try
            FrmShow_selected_image_Bazres.path = Application.StartupPath & "\Temp\" & PB.Name.ToString
            FrmShow_selected_image_Bazres.ShowDialog()
            FrmShow_selected_image_Bazres.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the clicked stored photo as the large preview. The path is rebuilt from PathFile, and
    ''' the box Name holds the file name.
    ''' </summary>
    Private Sub pic_Click_Modir(sender As Object, e As EventArgs)
        Dim P As PictureBox = CType(sender, PictureBox)
        Dim path As String
        Dim stream As System.IO.FileStream
        Try
            path = GetSetting(appname:="Vista_proj_1", section:="MySettings", key:="PathFile", [default]:="")

            stream = New System.IO.FileStream(path & "\Files\" & P.Name.ToString, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBox1.BackgroundImage = Image.FromStream(stream)
            stream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The photo is read from FrmAdminKontrolMeydani_info.Pic_Take.BackgroundImage, where the camera
    ''' dialog puts it for its inspector (بازرس) page before returning OK.
    ''' </summary>
    Private Sub BtnShowCamera_Click(sender As Object, e As EventArgs) Handles BtnShowCamera.Click
        Dim Account As String
        Dim myFont As System.Drawing.Font

        Try

            If FormType = Enum_formType.سم_پاشی Then
                FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.سم_پاشی
                Account = "سم پاشی"
            Else
                FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.شستشو
                Account = "شستشو"
            End If
            ' This assignment replaces the one chosen above, so the camera dialog always opens on
            ' its بازرس page. Account still keeps the activity name for the caption.
            FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.بازرس
            If FrmCamera.ShowDialog() = DialogResult.OK Then
                myFont = New System.Drawing.Font("tahoma", 14, FontStyle.Bold)
                Dim Stri As String
                Dim my_Image As Image = FrmAdminKontrolMeydani_info.Pic_Take.BackgroundImage

                ' Rotate180FlipX equals a vertical flip, and it changes the shared image object in
                ' place.
                my_Image.RotateFlip(RotateFlipType.Rotate180FlipX)

                ' The new bitmap is 50 pixels taller than the photo. The caption goes in a 30
                ' pixel band just below the photo, in white on the bitmap's default background.
                Dim final_Image As New Bitmap(my_Image.Width, my_Image.Height + 50)

                Dim graphic As Graphics = Graphics.FromImage(final_Image)

                Dim f_guid As Guid = Guid.NewGuid

                graphic.DrawImageUnscaled(my_Image, 0, 0)

                Stri = "PM : " & _
                 PM_Code & "          " &
                 "تاریخ : " & Today_Date & "          " &
                 "ساعت : " & DateAndTime.Now.Hour & ":" & DateAndTime.Now.Minute & "          " &
                                        "فعایت : " & Account

                graphic.DrawString( _
                                    Stri _
                                    , myFont, _
                                    Brushes.White, _
                                    New RectangleF(0, my_Image.Height, my_Image.Width, 30))


                ' Saves the captioned image as Temp\<new GUID>.jpg. The 36 character GUID plus
                ' ".jpg" makes a 40 character file name, which the Temp readers depend on.
                final_Image.Save(IO.Path.Combine(Application.StartupPath, "Temp", f_guid.ToString & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                FrmCamera.Dispose()
                ' The old boxes are removed before every Temp file is shown again, so the strip
                ' does not show photos twice.
                Delete_PicturBox()
                Show_All_Image_of_bazras()


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows every file in the Temp folder in Panel3, not only the photos from this form. Right(…,
    ''' 40) keeps the last 40 characters of the path, which is the whole file name for a GUID-named
    ''' .jpg.
    ''' </summary>
    Private Sub Show_All_Image_of_bazras()
        Dim d As New System.IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim FI() As System.IO.FileInfo
        FI = d.GetFiles
        Dim stream As System.IO.FileStream
        Dim PB As New PictureBox

        Try
            indpic = 0
            For Each FIinfo As System.IO.FileInfo In FI
                Dim PB2 As New PictureBox
                PB2.Name = Microsoft.VisualBasic.Right(FIinfo.FullName.ToString, 40)
                PB2.Size = New System.Drawing.Size(200, 150)
                PB2.Location = New System.Drawing.Point(indpic, 0)
                stream = New System.IO.FileStream(FIinfo.FullName.ToString, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                PB2.Image = Image.FromStream(stream)
                stream.Close()
                PB.Image = PB.Image

                PB2.SizeMode = PictureBoxSizeMode.StretchImage
                PB2.BorderStyle = BorderStyle.FixedSingle
                Panel3.Controls.Add(PB2)
                indpic = indpic + 200 + 5
                AddHandler PB2.Click, AddressOf pic_Click_Bazras
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the children first and then removes index 0 that many times, so the collection is not
    ''' changed while the For Each is still reading it. A child that is not a PictureBox makes the
    ''' cast in the For Each throw.
    ''' </summary>
    Private Sub Delete_PicturBox()
        Dim val As Integer
        Dim PB As PictureBox
        Try

            For Each PB In Panel3.Controls

                val += 1

            Next

            For i As Integer = 0 To val - 1
                Panel3.Controls.RemoveAt(0)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        Dim DT As New DataTable
        Dim _Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _Cmd As New SqlCommand
        Dim d As New System.IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim FI() As System.IO.FileInfo
        FI = d.GetFiles
        Dim GuIDstring As String
        Dim FileName As Guid
        Try
            _Con.Open()
            _Cmd.CommandType = CommandType.Text
            _Cmd.Connection = _Con
            ' Insert_into_Archive opens its own connection and passes its error on, so if it fails
            ' nothing more is saved and the Catch below shows the message.
            Insert_into_Archive()
            ' Each accumulated field row is inserted under the new archive ID. Value is written as
            ' True only when its text compares equal to 1.
            For i As Integer = 0 To DT_KarmandValues.Rows.Count - 1
                _Cmd.Parameters.Clear()

                _Cmd.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) " & _
                                              "values (@Faaliyat_Fields_ID,@Archive_ID,@Value) "

                _Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Val(DT_KarmandValues.Rows(i).Item("Faaliyat_Fields_ID").ToString)
                _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Bazres_Archive_ID

                If DT_KarmandValues.Rows(i).Item("Value").ToString = 1 Then
                    _Cmd.Parameters.Add("@Value", SqlDbType.Bit).Value = True
                Else
                    _Cmd.Parameters.Add("@Value", SqlDbType.Bit).Value = False
                End If
                _Cmd.ExecuteNonQuery()
            Next

            ' Each Temp file has to be named as a GUID followed by a four character extension.
            ' Substring(0, 36) gets the GUID back, and New Guid throws for any other name, which
            ' ends the save at the Catch.
            For Each FIinfo As System.IO.FileInfo In FI
                GuIDstring = Microsoft.VisualBasic.Right(FIinfo.FullName.ToString, 40)
                GuIDstring = GuIDstring.Substring(0, 36)
                Dim path As String
                path = GetSetting(appname:="Vista_proj_1", section:="MySettings", key:="PathFile", [default]:="")
                ' The photo is copied into the shared Files folder under its GUID, overwriting any
                ' file with the same name. That ID is then recorded for the new archive.
                My.Computer.FileSystem.CopyFile(FIinfo.FullName.ToString, path & "\Files\" & GuIDstring & ".jpg", True)

                ' A new command is used so that the field-value parameters above are not carried
                ' into this insert.
                _Cmd = New SqlCommand
                _Cmd.Connection = _Con
                FileName = New Guid(GuIDstring)
                _Cmd.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID) " &
"values (@File_Sampashi_Shostesho_ID,@Archive_ID) "

                _Cmd.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier).Value = FileName
                _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Bazres_Archive_ID

                _Cmd.ExecuteNonQuery()
                ' A stored photo leaves Temp, so the next record does not take it again.
                FIinfo.Delete()
            Next
            MsgBox("اصلاعات با موفیت ثبت شدند")
            ' The form closes only when every insert and copy has succeeded. Any error leaves it
            ' open with the message shown.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If _Con.State = ConnectionState.Open Then
                _Con.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Inserts the header row for the new record. The start date and time come from when the form
    ''' opened, and the end is taken now. Any error is rethrown, after Finally closes the
    ''' connection, so BtnSave_Click stops before writing fields or photos.
    ''' </summary>
    Public Sub Insert_into_Archive()
        Dim DT As New DataTable
        Dim _Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _Cmd As New SqlCommand
        Dim _Adp As New SqlDataAdapter
        Try
            _Con.Open()

            _Cmd.CommandType = CommandType.Text
            _Cmd.Connection = _Con


            _Cmd.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) " &
                                  "values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"

            _Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Bazres_Archive_ID
            _Cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Bazres_Dastour_ID
            _Cmd.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = Open_Page_Date
            _Cmd.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = Create_Date()

            Dim Format As String = "HH:mm"
            Dim date1 As Date = Date.Now
            date1.ToString(Format)
            _Cmd.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = Open_Page_Time
            _Cmd.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = date1.ToString(Format)
            ' The opening date and time go to ClsDif_min, which gives the elapsed minutes and the
            ' total elapsed time stored with the record.
            _Cmd.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = Val(ClsDif_min.Tafazol_be_Daghighe(Open_Page_Date, Open_Page_Time))
            _Cmd.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = ClsDif_min.Tafazol_koli(Open_Page_Date, Open_Page_Time)
            ' The status and type columns are written with fixed values on every insert.
            _Cmd.Parameters.Add("@Vaziyat", SqlDbType.Bit).Value = 1 '''''tamom
            _Cmd.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = 0
            _Cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = 1
            _Cmd.Parameters.Add("@Type", SqlDbType.Bit).Value = 1
            _Cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw
        Finally
            If _Con.State = ConnectionState.Open Then
                _Con.Close()
            End If
        End Try

    End Sub
End Class
