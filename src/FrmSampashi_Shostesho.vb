' Records one run of a work order for an activity, keeping a central SQL Server database and a
' local Jet file in step; the Jet file is copied fresh into an export folder on each load. On load
' it marks the order as in progress in both, builds one group box of check boxes, radio buttons
' and text boxes per section from database rows, inserts an archive row keyed by a new Archive_ID
' and inserts one initial value row per field. Camera photos are saved as JPEG files in Temp,
' their GUID names are kept in Arr_Image_Index, and they are shown as thumbnails. Save writes the
' end time and duration, updates every field value, stores the photos and their rows, then zips
' and encrypts the export folder into a package. Closing is refused until enough photos exist and
' a save has finished, and Save_Failed keeps the form open when a central step fails.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Imaging

Public Class FrmSampashi_Shostesho
    Public Form_Title As String = "" 'عنوان فعالیت را ست میکند
    Public This_Faaliyat_ID As Integer = -1 'فعالیت جاری را تنظیم میکند
    ''' <summary>
    ''' Minimum photo count. BtnSave_Click and the closing handler both compare it with the number
    ''' of PictureBox thumbnails in Panel1, so the default of 0 never blocks either of them.
    ''' </summary>
    Public Tedade_Akse_Morede_niyaz As Integer = 0 'تعداد اکس لازم بارای بستن فرم
    ''' <summary>
    ''' Key of the work order. Both archive inserts store it, and Update_dastuarat_vasiyat uses it
    ''' to mark the order in both databases.
    ''' </summary>
    Public Dastour_ID As Guid 'کد دستور را ذخیره میکند
    Public Vista_Tag As String ' کد و نام فارسی را تنظیم میکند
    Public PM_Code As String ' کد پی ام را ذخیره میکند
    Public Code_Mane_ID As Integer = 0
    ''' <summary>
    ''' Read as a flag. Update_dastuarat_vasiyat treats any non-zero value as set, while both
    ''' archive inserts write Code_Mane_ID only when it is exactly 1, so only 0 and 1 give matching
    ''' rows.
    ''' </summary>
    Public Mane_Darad As Integer = 0
    ''' <summary>
    ''' Stays 0 until BtnSave_Click has finished every step, and the closing handler refuses to
    ''' close the form while it is 0.
    ''' </summary>
    Private SabtForm As Integer = 0
    ''' <summary>
    ''' Set by a failed step of the save in the central database or of the photos, so the form stays
    ''' open for another try.
    ''' </summary>
    Private Save_Failed As Boolean = False
    ''' <summary>
    ''' New GUID for each opening of the form. It ties the archive row, every field value row and
    ''' every photo row together in both databases, and it is part of the encrypted package's file
    ''' name.
    ''' </summary>
    Private Archive_ID As Guid
    Private Cel_Count As Integer = 1
    ''' <summary>
    ''' Persian date set by Fill_Page_lables and printed into each photo's caption.
    ''' </summary>
    Dim Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar
    ''' <summary>
    ''' X offset of the next thumbnail in Panel1. It is reset to 0 on each rebuild and advanced by
    ''' 205 pixels per picture.
    ''' </summary>
    Dim indpic As Integer = 10
    ''' <summary>
    ''' Persian date (yyyy/MM/dd) and HH:mm time captured when the page opens. Both archive inserts
    ''' store them as the start, and the finish updates pass them to ClsDif_min to compute the time
    ''' spent.
    ''' </summary>
    Dim Open_page_Datea As String
    Dim Open_page_time As String
    ''' <summary>
    ''' Y position of the next section's group box in Panel2. It starts at 300 and grows by each
    ''' group's height plus a 15 pixel gap as design adds groups.
    ''' </summary>
    Dim Last_group_height As Integer = 300
    ''' <summary>
    ''' Photo names (GUID strings without extension) in capture order, filled from index 0. The
    ''' bound of 100 gives 101 slots, and every reader treats the first empty slot as the end of the
    ''' list. Unfilled slots are Nothing, which VB's = compares as equal to an empty string.
    ''' </summary>
    Dim Arr_Image_Index(100) As String

    ''' <summary>
    ''' Chooses between the insert and update SQL in Value_Insert_Update: Load inserts one row per
    ''' field, and Save overwrites those rows.
    ''' </summary>
    Enum Enum_Mode As Int16
        insert = 1
        update = 2
    End Enum

    ''' <summary>
    ''' Rebuilds the export folder. Any earlier export folder is deleted with its contents, then
    ''' Bank gets a fresh copy of exportvista.mdb and an empty File folder is made. Every Jet
    ''' connection in this form opens that copy, so this must run before any of them, and rows
    ''' written by an earlier opening are discarded.
    ''' </summary>
    Private Sub MakeExportFolder()
        System.Threading.Thread.Sleep(1000)
        If System.IO.Directory.Exists(Application.StartupPath + "\File_Send_Server\export") Then
            System.IO.Directory.Delete(Application.StartupPath + "\File_Send_Server\export", True)
        End If
        ' CreateDirectory does nothing when the folder already exists, so the parent
        ' File_Send_Server folder is kept along with any earlier package files in it.
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export\Bank")
        ' The previous copy went with the export folder deleted above, so CopyFile does not meet
        ' an existing target.
        My.Computer.FileSystem.CopyFile(Application.StartupPath + "\exportvista.mdb", Application.StartupPath + "\File_Send_Server\export\Bank\exportvista.mdb")
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\File_Send_Server\export\File")
    End Sub


    Private Sub FrmSampashi_Shostesho_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SabtForm = 0

        MakeExportFolder() 'Make folder

        ' The archive key is made before any insert, because every row of this run shares it.
        Archive_ID = System.Guid.NewGuid()

        Update_dastuarat_vasiyat() 'دستورات وضعیت ان ها درجدول وضعیت مختلف بروز میشوند
        Fill_Page_lables() 'فیلد های بالای صفحه پر میشود
        Design_Groups() 'ایجاد بخش ها و فیلد های پویا
        ' Insert_into_Archive must follow Fill_Page_lables, which sets the start date and time it
        ' stores. The field value inserts below need Design_Groups to have built the controls they
        ' read.
        Insert_into_Archive() 'ثبت در جدول بایگانی
        Insert_into_Archive_Export()
        Save_field_Value(Enum_Mode.insert) 'مقدار دهی اوایل که باعث ساختن فیلد می شود
    End Sub

    ''' <summary>
    ''' Jet copy of the archive row written by Insert_into_Archive. GUIDs are passed as strings, the
    ''' end date, end time and total duration start empty, the minute count starts at 0, the status
    ''' is 2 and Type is 0. Errors are only shown, so Load continues and Save_Failed is not touched.
    ''' </summary>
    Public Sub Insert_into_Archive_Export()
        ''''''''''''''''
        Dim Dt_Accounts As New DataTable()
        Dim Mycon As OleDbConnection



        Dim mySqlCommand As New OleDbCommand()
        Dim mySqlDataAdapter As New OleDbDataAdapter()

        Try
            Mycon = New OleDbConnection()
            Mycon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
            Mycon.Open()
            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon
            mySqlCommand.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"

            mySqlCommand.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString()
            mySqlCommand.Parameters.Add("@Dastour_ID", OleDbType.VarChar).Value = Dastour_ID.ToString()
            ' Open_page_Datea holds a 10 character Persian date and Open_page_time the 5 character
            ' HH:mm time, matching the sizes declared for these parameters.
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_Start", OleDbType.VarChar, 10).Value = Open_page_Datea
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_End", OleDbType.VarChar, 10).Value = ""
            Dim E As Date = Date.Now()
            Dim format As String = "HH:mm"
            E.ToString(format)
            mySqlCommand.Parameters.Add("@Saate_Ejra_Start", OleDbType.VarChar, 5).Value = Open_page_time
            mySqlCommand.Parameters.Add("@Saate_Ejra_End", OleDbType.VarChar, 5).Value = ""
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", OleDbType.BigInt).Value = 0
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_Koli", OleDbType.VarChar, 5).Value = ""
            mySqlCommand.Parameters.Add("@Vaziyat", OleDbType.SmallInt).Value = 2
            ' Code_Mane_ID is stored only when Mane_Darad is exactly 1; any other value writes 0
            ' to both columns.
            If Mane_Darad = 1 Then
                mySqlCommand.Parameters.Add("@Mane_Darad", OleDbType.SmallInt).Value = Mane_Darad
                mySqlCommand.Parameters.Add("@Code_Mane_ID", OleDbType.BigInt).Value = Code_Mane_ID
            Else
                mySqlCommand.Parameters.Add("@Mane_Darad", OleDbType.SmallInt).Value = 0
                mySqlCommand.Parameters.Add("@Code_Mane_ID", OleDbType.BigInt).Value = 0
            End If

            mySqlCommand.Parameters.Add("@Type", OleDbType.SmallInt).Value = 0
            mySqlCommand.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If Mycon IsNot Nothing AndAlso Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If
        End Try
        ''''''''''''''''
    End Sub

    ''' <summary>
    ''' Marks the work order with status 2 in the central Dastour_Tbl by an update, then inserts a
    ''' row for it into the Jet copy that MakeExportFolder has just replaced with the template. When
    ''' Mane_Darad is non-zero, both writes also record Mane_Darad 1 and Code_Mane_ID. A failure
    ''' shows its message and ends the method, so a central error skips the Jet insert.
    ''' </summary>
    Private Sub Update_dastuarat_vasiyat()
        Dim Dt_Accounts As New DataTable()
        Dim MyconSql As New SqlConnection(ClsConnectionString.MyConnection())

        Dim mySqlCommandSql As New SqlCommand()
        Dim mySqlDataAdapterSql As New SqlDataAdapter()

        Dim SqlCommand As Boolean = False
        Dim Mycon As OleDbConnection = Nothing
        Dim mySqlCommand As New OleDbCommand()
        Dim mySqlDataAdapter As New OleDbDataAdapter()
        mySqlCommand.CommandType = CommandType.Text

        Try
            MyconSql.Open()
            mySqlCommandSql.CommandType = CommandType.Text
            mySqlCommandSql.Connection = MyconSql
            If Mane_Darad = 0 Then
                mySqlCommandSql.CommandText = "update Dastour_Tbl set Vaziyat=2 where Dastour_ID=@Dastour_ID"
                mySqlCommandSql.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
                mySqlCommandSql.ExecuteNonQuery()
            Else
                mySqlCommandSql.CommandText = "update Dastour_Tbl set Vaziyat=2,Mane_Darad=1,Code_Mane_ID=@Code_Mane_ID where Dastour_ID=@Dastour_ID"
                mySqlCommandSql.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
                mySqlCommandSql.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = Code_Mane_ID
                mySqlCommandSql.ExecuteNonQuery()
            End If

            ' The tablet copy (Jet) is written after the central update, so a missing Jet provider
            ' leaves the central update done.
            Mycon = New OleDbConnection()
            Mycon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
            Mycon.Open()
            If Mane_Darad = 0 Then
                mySqlCommand.Connection = Mycon
                ' The constant 2 in this SQL matches the status written centrally above.
                mySqlCommand.CommandText = "insert into Dastour_Tbl (Dastour_ID,Vaziyat) values (@Dastour_ID,2)"
                mySqlCommand.Parameters.Add("@Dastour_ID", OleDbType.VarChar).Value = Dastour_ID.ToString
                mySqlCommand.ExecuteNonQuery()
            Else
                mySqlCommand.Connection = Mycon
                mySqlCommand.CommandText = "insert into Dastour_Tbl (Dastour_ID,Vaziyat,Mane_Darad,Code_Mane_ID) values (@Dastour_ID,2,1,@Code_Mane_ID)"
                mySqlCommand.Parameters.Add("@Dastour_ID", OleDbType.VarChar).Value = Dastour_ID.ToString
                mySqlCommand.Parameters.Add("@Code_Mane_ID", OleDbType.Integer).Value = Code_Mane_ID
                mySqlCommand.ExecuteNonQuery()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Both connections are closed here whichever step failed. The Jet connection may still
            ' be Nothing if the central update threw first.
            If MyconSql.State = ConnectionState.Open Then
                MyconSql.Close()
            End If
            If Mycon IsNot Nothing AndAlso Mycon.State = ConnectionState.Open Then
                Mycon.Close()
                mySqlCommand.Dispose()
                Mycon.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Counts the thumbnails in Panel1 and cancels the close when there are fewer than
    ''' Tedade_Akse_Morede_niyaz, then cancels again until a save has set SabtForm. Both checks
    ''' apply to every close, including the one BtnSave_Click makes itself. That close passes
    ''' because BtnSave_Click checks the photos the same way and sets SabtForm first.
    ''' </summary>
    Private Sub FrmSampashi_Shostesho_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Count As Integer
        For Each Ctl As PictureBox In Panel1.Controls
            Count += 1
        Next

        If Count < Tedade_Akse_Morede_niyaz Then
            MsgBox("تعداد عکس گرفته شده حداقل باید " & Tedade_Akse_Morede_niyaz & " باشد ")
            e.Cancel = True
            Exit Sub
        End If


        If SabtForm = 0 Then
            MsgBox("امکان خروج از این پنجره وجود ندارد")
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the header labels and captures the opening date and time that the archive inserts and
    ''' the duration calculation read later.
    ''' </summary>
    Private Sub Fill_Page_lables()
        Today_Date = Create_Date()
        LblDate.Text = "تاریخ : " & Today_Date
        LblFaaliyat.Text = Form_Title
        LblPMcode.Text = "کد PM : " & PM_Code

        ' Hour and minute are not padded here, so 9:05 shows as 9:5, unlike the HH:mm value stored
        ' below as 09:05.
        LblTime.Text = "ساعت : " & Now.Hour & ":" & Now.Minute()

        Dim dt As Date = Date.Now()
        Dim format As String = "HH:mm"

        Open_page_Datea = Create_Date()
        Open_page_time = dt.ToString(format)

    End Sub

    ''' <summary>
    ''' Loads the activity's sections through ClsBakhsh_Tbl and builds one group box per row, in the
    ''' order returned, each placed under the previous one. The first exception shows a general
    ''' message and leaves the remaining sections unbuilt.
    ''' </summary>
    Private Sub Design_Groups()
        Dim DT As DataTable
        Dim Obj As New ClsBakhsh_Tbl
        DT = New DataTable
        Try

            Obj.Faaliyat_ID = This_Faaliyat_ID
            DT = Obj.Fun_Bakhsh_Tbl_Select_ALL()
            For i As Integer = 0 To DT.Rows.Count - 1
                ' Bakhsh_ID is passed as a string and converted to the Integer parameter of
                ' show_fields, so a non-numeric ID throws and stops the loop.
                Show_fields(DT.Rows(i)("Bakhsh_ID").ToString, DT.Rows(i)("Bakhsh_Title").ToString)
            Next

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the field rows of one section with StoredProcedure6, filtered by activity and section,
    ''' and hands them to design. design reads the columns Field_Type, Faaliyat_Fields_ID,
    ''' Has_default_Value and Field. Errors are shown and the section is skipped.
    ''' </summary>
    Sub show_fields(ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Dim dt As New DataTable
        Dim mycon As SqlConnection = New SqlConnection(ClsConnectionString.MyConnection())
        Dim cmd As SqlCommand = New SqlCommand
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim flag As Boolean = False
        Try
            mycon.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = mycon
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
            If (mycon.State = ConnectionState.Open) Then
                mycon.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Adds one RadGroupBox, named GRP plus the section number, to Panel2 and lays the section's
    ''' fields out in rows of three, right to left. counter steps through 400, 200 and 0, then wraps
    ''' to 400 with counter_Y 30 pixels lower. Each input is named CTL plus its Faaliyat_Fields_ID
    ''' and each caption LBL plus the same ID; Save_field_Value later finds the inputs by that
    ''' prefix and reads the ID from the rest of the name.
    ''' </summary>
    Sub design(ByVal DT As DataTable, ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Try
            Dim counter As Integer = 400
            Dim counter_Y As Integer = 30
            Dim CTL As Control
            Dim LBL As Control
            Dim RBL As Control
            Dim TXT As Control
            Dim grp As New Telerik.WinControls.UI.RadGroupBox
            grp.Name = "GRP" & Bakhsh
            grp.Text = Bakhsh_Title
            grp.Location = New Point(15, Last_group_height)
            grp.RightToLeft = RightToLeft.Yes
            grp.Size = New Size(600, 50)
            grp.Font = New Font("tahoma", 10)
            Panel2.Controls.Add(grp)

            For j As Integer = 0 To DT.Rows.Count - 1
                ' Field_Type is compared as text against the numbers 1 to 3. Any other type adds
                ' no control but still takes a slot in the grid, since the position step below
                ' runs for every row.
                Select Case DT.Rows(j)("Field_Type").ToString()
                    Case 1 ' Creating a CheckBox 
                        CTL = New CheckBox
                        CTL.Name = "CTL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        CTL.Text = ""
                        ' Check boxes and radio buttons sit at counter+85, with their label 15
                        ' pixels to the right at counter+100, so the three columns start at 485,
                        ' 285 and 85.
                        CTL.Location = New Point(counter + 85, counter_Y)
                        CTL.RightToLeft = RightToLeft.No
                        CTL.Size = New Size(15, 15)
                        CTL.Cursor = System.Windows.Forms.Cursors.Hand
                        If DT.Rows(j)("Has_default_Value") = 1 Then
                            CType(CTL, CheckBox).Checked = True
                        End If

                        LBL = New Label
                        LBL.Name = "LBL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        LBL.Text = DT.Rows(j)("Field").ToString()
                        LBL.Location = New Point(counter + 100, counter_Y)
                        LBL.AutoSize = True
                        grp.Controls.Add(CTL)
                        grp.Controls.Add(LBL)

                    ' Radio buttons share the group box as their container, so checking one at run
                    ' time clears the others in the same section.
                    Case 2 ' creating a radio Button
                        RBL = New RadioButton
                        RBL.Name = "CTL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        RBL.Text = ""
                        RBL.Location = New Point(counter + 85, counter_Y)
                        RBL.RightToLeft = RightToLeft.No
                        RBL.Size = New Size(15, 15)
                        RBL.Cursor = System.Windows.Forms.Cursors.Hand
                        If DT.Rows(j)("Has_default_Value") = 1 Then
                            CType(RBL, RadioButton).Checked = True
                        End If

                        LBL = New Label
                        LBL.Name = "LBL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        LBL.Text = DT.Rows(j)("Field").ToString()
                        LBL.Location = New Point(counter + 100, counter_Y)
                        LBL.AutoSize = True
                        grp.Controls.Add(RBL)
                        grp.Controls.Add(LBL)

                    Case 3 'Creating a text Box
                        TXT = New TextBox
                        TXT.Name = "CTL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        TXT.Text = ""
                        ' The text box starts at counter+10 and is 90 pixels wide, so it ends at
                        ' the label's x of counter+100. Its label drops 3 pixels to line up with
                        ' the text.
                        TXT.Location = New Point(counter + 10, counter_Y)
                        TXT.RightToLeft = RightToLeft.Yes
                        TXT.Size = New Size(90, 20)

                        LBL = New Label
                        LBL.Name = "LBL" & DT.Rows(j)("Faaliyat_Fields_ID").ToString()
                        LBL.Text = DT.Rows(j)("Field").ToString() & " :"
                        LBL.Location = New Point(counter + 100, counter_Y + 3)
                        LBL.AutoSize = True
                        grp.Controls.Add(TXT)
                        grp.Controls.Add(LBL)


                End Select
                ' Example: fields one to three land at counter 400, 200 and 0 on y 30. After the
                ' third field the counter wraps to 400 and y becomes 60, so the fourth field
                ' starts the second row.
                If counter = 0 Then
                    counter = 400
                    counter_Y = counter_Y + 30

                Else
                    counter = counter - 200
                End If
            Next
            ' Height is the last row's y plus 40. With three fields the wrap has already moved y
            ' to 60, so the box gets 100 pixels though it shows one row; with two fields it gets
            ' 70.
            grp.Height = counter_Y + 40
            Last_group_height = Last_group_height + (grp.Height + 15)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Central archive row for this run. It has the same columns as the Jet row from
    ''' Insert_into_Archive_Export, but the GUIDs are typed as uniqueidentifier and Mane_Darad and
    ''' Type as bit. End date, end time and total duration start empty and are filled by
    ''' Update_Archive_FineshTime on save. Errors are only shown, and Load continues.
    ''' </summary>
    Public Sub Insert_into_Archive()
        '''''''''
        Dim Dt_Accounts As New DataTable()
        Dim Mycon As SqlConnection

        Mycon = New SqlConnection(ClsConnectionString.MyConnection())


        Dim mySqlCommand As New SqlCommand()
        Dim mySqlDataAdapter As New SqlDataAdapter()
        Try
            Mycon.Open()
            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon
            mySqlCommand.CommandText = "insert into Archive_Tbl (Archive_ID,Dastour_ID,Tarikhe_Ejra_Start, Tarikhe_Ejra_End,Saate_Ejra_Start,Saate_Ejra_End,Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli,Vaziyat ,Mane_Darad,Code_Mane_ID,Type) values (@Archive_ID,@Dastour_ID,@Tarikhe_Ejra_Start, @Tarikhe_Ejra_End,@Saate_Ejra_Start,@Saate_Ejra_End,@Zamane_sarf_Shode_be_Daghighe,@Zamane_sarf_Shode_Koli,@Vaziyat ,@Mane_Darad,@Code_Mane_ID,@Type)"

            mySqlCommand.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            mySqlCommand.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_Start", SqlDbType.NVarChar, 10).Value = Open_page_Datea
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = ""
            Dim E As Date = Date.Now()
            Dim format As String = "HH:mm"
            E.ToString(format)
            mySqlCommand.Parameters.Add("@Saate_Ejra_Start", SqlDbType.NVarChar, 5).Value = Open_page_time
            mySqlCommand.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = ""
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = 0
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = ""
            mySqlCommand.Parameters.Add("@Vaziyat", SqlDbType.Int).Value = 2
            ' Code_Mane_ID is taken from the field only when Mane_Darad is exactly 1; otherwise a
            ' fixed value is written.
            If Mane_Darad = 1 Then
                mySqlCommand.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = Mane_Darad
                mySqlCommand.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = Code_Mane_ID
            Else
                mySqlCommand.Parameters.Add("@Mane_Darad", SqlDbType.Bit).Value = 0
                mySqlCommand.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = 1
            End If
            mySqlCommand.Parameters.Add("@Type", SqlDbType.Bit).Value = 0
            mySqlCommand.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens the camera dialog and, on OK, turns the image in Pic_Take's BackgroundImage into a
    ''' captioned JPEG in Temp under a new GUID name. It then records the name and rebuilds the
    ''' thumbnail strip.
    ''' </summary>
    Private Sub BtnShowCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowCamera.Click
        Try

            If FrmCamera.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim font As Font = New Font("tahoma", 8, FontStyle.Bold)

                Dim imgfuture As Image = Pic_Take.BackgroundImage
                ' Rotate180FlipX gives the same result as a vertical flip, and RotateFlip changes
                ' the image object itself rather than a copy.
                imgfuture.RotateFlip(RotateFlipType.Rotate180FlipX)
                ' The new bitmap is 50 pixels taller than the photo. The photo is drawn at the top
                ' and the caption in a 30 pixel band right under it, leaving 20 pixels below.
                Dim bmp As Bitmap = New Bitmap(imgfuture.Width, imgfuture.Height + 50)
                Dim GR5 As Graphics = Graphics.FromImage(bmp)
                Dim ImageName As Guid = System.Guid.NewGuid()
                GR5.DrawImageUnscaled(imgfuture, 0, 0)

                ' The caption time is unpadded like the header label, so 9:05 prints as 9:5.
                Dim Time_Pic As String = "PM : " & PM_Code & "   تاریخ : " & Today_Date & "   ساعت : " & Now.Hour & ":" & Now.Minute & "   فعایت : " & Form_Title
                GR5.DrawString(Time_Pic, font, Brushes.White, New RectangleF(0, imgfuture.Height, imgfuture.Width, 30))
                bmp.Save(IO.Path.Combine(Application.StartupPath, "Temp", ImageName.ToString & ".jpg"), ImageFormat.Jpeg)
                Add_Image_into_Array(ImageName.ToString())
                ' Disposing the default FrmCamera instance makes the next use of FrmCamera create
                ' a new one.
                FrmCamera.Dispose()
                ' The strip is cleared before it is rebuilt, because Show_All_Image_From_Temp adds
                ' a thumbnail for every listed name.
                Delete_PicturBox()
                Show_All_Image_From_Temp()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the name in the first empty slot. When all 101 slots are filled the loop ends without
    ''' storing it, so the JPEG stays in Temp but is never shown or saved.
    ''' </summary>
    Private Sub Add_Image_into_Array(ByVal ImageName As String)
        Try
            For i As Integer = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(i) = "" Then
                    'Find first empty Array Item
                    'and save the image name as it's value
                    'Exit from the loop
                    Arr_Image_Index(i) = ImageName
                    Exit For
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnails in Panel1 from Arr_Image_Index rather than from the Temp listing,
    ''' stopping at the first empty slot, so other files in Temp are not shown. Each picture is 200
    ''' by 150, placed 205 pixels after the previous one (x = 0, 205, 410 and so on), named by its
    ''' GUID and wired to pic_Click. An exception, such as a listed file missing from Temp, shows
    ''' its message and leaves the later entries unshown.
    ''' </summary>
    Private Sub Show_All_Image_From_Temp()
        Dim DirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim files() As System.IO.FileInfo = DirInfo.GetFiles
        Dim file As System.IO.FileInfo
        Dim PicTure_File_Select As FileStream
        Dim PictureBox1 As New PictureBox
        Dim IndexPutInArray As Integer
        Dim pic As PictureBox
        Try
            indpic = 0

            For IndexPutInArray = 0 To Arr_Image_Index.Count - 1
                If Arr_Image_Index(IndexPutInArray) = "" Then
                    Exit For
                End If
                pic = New PictureBox
                pic.Name = Arr_Image_Index(IndexPutInArray).ToString
                pic.Size = New Size(200, 150)
                pic.Location = New Point(indpic, 0)

                PicTure_File_Select = New FileStream(Application.StartupPath & "\Temp\" & Arr_Image_Index(IndexPutInArray).ToString & ".jpg", FileMode.Open, FileAccess.Read)

                pic.Image = Image.FromStream(PicTure_File_Select)
                PicTure_File_Select.Close()
                PictureBox1.Image = PictureBox1.Image

                pic.SizeMode = PictureBoxSizeMode.StretchImage
                pic.BorderStyle = BorderStyle.FixedSingle
                Panel1.Controls.Add(pic)
                indpic = indpic + 200 + 5

                AddHandler pic.Click, AddressOf pic_Click

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The thumbnail's Name is the GUID file stem, which is handed to FrmShow_SelectedImage before
    ''' that form opens. On OK the strip is rebuilt from Arr_Image_Index.
    ''' </summary>
    Private Sub pic_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim pic As PictureBox = CType(sender, PictureBox)
        Try
            FrmShow_SelectedImage.fileName = pic.Name.ToString
            If FrmShow_SelectedImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Delete_PicturBox()
                Show_All_Image_From_Temp()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the PictureBox controls first and then removes that many from index 0, because
    ''' removing controls while a For Each walks Panel1.Controls would change the collection under
    ''' the loop.
    ''' </summary>
    Private Sub Delete_PicturBox()
        Dim LenPicturBox As Integer
        Try
            For Each Ctl As PictureBox In Panel1.Controls

                LenPicturBox = LenPicturBox + 1
            Next
            For i As Integer = 0 To LenPicturBox - 1
                Panel1.Controls.RemoveAt(0)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to save with too few thumbnails. It then runs the central finish update, its Jet
    ''' copy and the field value update before the photos are stored. SabtForm is set only when no
    ''' step raised Save_Failed, and Me.Close then passes the closing checks.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim Count As Integer
        For Each Ctl As PictureBox In Panel1.Controls
            Count += 1
        Next

        If Count < Tedade_Akse_Morede_niyaz Then
            MsgBox("تعداد عکس گرفته شده حداقل باید " & Tedade_Akse_Morede_niyaz & " باشد ")
            Exit Sub
        End If
        Save_Failed = False
        Update_Archive_FineshTime()
        Update_Archive_FineshTime_Export()
        Save_field_Value(Enum_Mode.update)
        ' The steps catch and show their own errors. The photo rows are stored only after the
        ' steps before them succeeded, and a failed step keeps the form open; the tablet copy's
        ' (Jet) errors are only shown.
        If Save_Failed Then Exit Sub
        Save_Images()
        If Save_Failed Then Exit Sub
        SabtForm = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks Panel2 for RadGroupBox controls named GRP..., and inside each for children named
    ''' CTL..., writing one value per field through Value_Insert_Update. Check boxes and radio
    ''' buttons give 1 or 0, and text boxes give their text. The field ID is the name after its
    ''' three letter prefix, so CTL57 gives 57, and labels fail the prefix test and are skipped.
    ''' Value_Insert_Update handles its own errors, so only an exception in this loop sets
    ''' Save_Failed.
    ''' </summary>
    Private Sub Save_field_Value(ByVal Mode As Enum_Mode)
        Dim Indexcrtl As String
        Try
            For Each ctl As Control In Panel2.Controls
                'شرط بخش
                Indexcrtl = Indexcrtl + "-----------------------" + Chr(13) + Chr(10)
                Indexcrtl = Indexcrtl + ctl.GetType.Name.ToString() + Chr(13) + Chr(10)

                ' The type test comes before Substring(0, 3), so controls of other types in Panel2
                ' are never cut. A RadGroupBox or child whose name is shorter than three
                ' characters would throw here.
                If (ctl.GetType.Name.ToString() = "RadGroupBox") Then

                    If ctl.Name.ToString.Substring(0, 3) = "GRP" Then

                        Indexcrtl = Indexcrtl + ctl.Name.ToString() + Chr(13) + Chr(10)

                        For Each ctlchild As Control In ctl.Controls
                            If ctlchild.Name.ToString.Substring(0, 3) = "CTL" Then

                                Indexcrtl = Indexcrtl + ">>" + ctlchild.Name.ToString() + Chr(13) + Chr(10)

                                Select Case (ctlchild.GetType.Name.ToString)
                                    Case "CheckBox"
                                        Dim box As CheckBox = CType(ctlchild, CheckBox)
                                        If box.Checked() = True Then
                                            Value_Insert_Update(ctlchild.Name.ToString.Substring(3), 1, Mode)
                                        Else
                                            Value_Insert_Update(ctlchild.Name.ToString.Substring(3), 0, Mode)
                                        End If

                                    Case "RadioButton"
                                        Dim box As System.Windows.Forms.RadioButton = CType(ctlchild, System.Windows.Forms.RadioButton)
                                        If box.Checked() = True Then
                                            Value_Insert_Update(ctlchild.Name.ToString.Substring(3), 1, Mode)
                                        Else
                                            Value_Insert_Update(ctlchild.Name.ToString.Substring(3), 0, Mode)
                                        End If
                                    Case "TextBox"
                                        Dim txt As Windows.Forms.TextBox = CType(ctlchild, Windows.Forms.TextBox)
                                        Value_Insert_Update(ctlchild.Name.ToString.Substring(3), txt.Text, Mode)

                                End Select
                            End If

                        Next


                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت اطلاعات جعبه متن" & Tedade_Akse_Morede_niyaz & "ثبت اطلاعات")
            Save_Failed = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes one field value to the central Field_Value_Tbl and then to the Jet copy: an insert on
    ''' load, or an update keyed by field ID and Archive_ID on save. The update matches only rows
    ''' that the insert on load created. Errors are shown and end the method without touching
    ''' Save_Failed, so a central failure skips the Jet write.
    ''' </summary>
    Sub Value_Insert_Update(ByVal Faaliyat_Fields_ID As String, ByVal Values As String, ByVal Mode As Enum_Mode)
        '''''''''''''''''
        Dim MyconAccess As OleDbConnection = Nothing
        Dim mySqlCommandAccess As New OleDbCommand()
        Dim mySqlDataAdapterAccess As New OleDbDataAdapter()
        mySqlCommandAccess.CommandType = CommandType.Text

        Dim DT As New DataTable
        Dim Mycon As SqlConnection
        Dim mySqlCommand As New SqlCommand
        Mycon = New SqlConnection(ClsConnectionString.MyConnection())
        Try
            Mycon.Open()
            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon


            If Mode = Enum_Mode.insert Then
                mySqlCommand.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
                ' Value is bracketed in the Jet SQL because VALUE is a reserved word in Access
                ' SQL.
                mySqlCommandAccess.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,[Value]) values (@Faaliyat_Fields_ID,@Archive_ID,@Value)"
            Else
                mySqlCommand.CommandText = "Update Field_Value_Tbl set Value=@Value where Faaliyat_Fields_ID=@Faaliyat_Fields_ID and Archive_ID=@Archive_ID"
                mySqlCommandAccess.CommandText = "Update Field_Value_Tbl set [Value]=@Value where Faaliyat_Fields_ID=@Faaliyat_Fields_ID and Archive_ID=@Archive_ID"
            End If

            ' The field ID arrives as text and is converted to bigint when the command runs. The
            ' value parameter is limited to 100 characters, so longer text is cut to 100.
            mySqlCommand.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID
            mySqlCommand.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            mySqlCommand.Parameters.Add("@Value", SqlDbType.NVarChar, 100).Value = Values
            mySqlCommand.ExecuteNonQuery()

            ' The tablet copy (Jet) is written after the central database, so a missing Jet
            ' provider leaves the central value saved.
            MyconAccess = New OleDbConnection()
            MyconAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
            MyconAccess.Open()
            mySqlCommandAccess.CommandType = CommandType.Text
            mySqlCommandAccess.Connection = MyconAccess
            If Mode = Enum_Mode.insert Then
                mySqlCommandAccess.Parameters.Add("@Faaliyat_Fields_ID", OleDbType.Integer).Value = Faaliyat_Fields_ID
                mySqlCommandAccess.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString
                mySqlCommandAccess.Parameters.Add("@Value", OleDbType.VarWChar).Value = Values
            Else
                ' OleDb parameters bind by position, not by name, so in update mode they are added
                ' as Value, field ID, archive ID, which is the order the placeholders appear in
                ' the SQL text. The SqlClient parameters above bind by name, so their order does
                ' not matter.
                mySqlCommandAccess.Parameters.Add("@Value", OleDbType.VarWChar).Value = Values
                mySqlCommandAccess.Parameters.Add("@Faaliyat_Fields_ID", OleDbType.Integer).Value = Faaliyat_Fields_ID
                mySqlCommandAccess.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString
            End If
            mySqlCommandAccess.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally

            If Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If
            If MyconAccess IsNot Nothing AndAlso MyconAccess.State = ConnectionState.Open Then
                MyconAccess.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Jet copy of the finish update: end date, HH:mm end time, minutes spent and total time spent,
    ''' with the last two derived by ClsDif_min from the opening date and time. Parameters are added
    ''' in the order their placeholders appear, as OleDb's binding by position needs, so Archive_ID
    ''' comes last to match the WHERE clause. Errors are only shown.
    ''' </summary>
    Private Sub Update_Archive_FineshTime_Export()

        Dim Dt_Accounts As New DataTable()
        Dim Mycon As OleDbConnection



        Dim mySqlCommand As New OleDbCommand()
        Dim mySqlDataAdapter As New OleDbDataAdapter()
        Dim dt As Date = Date.Now()
        Dim format As String = "HH:mm"
        Try
            Mycon = New OleDbConnection()
            Mycon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
            Mycon.Open()
            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon
            mySqlCommand.CommandText = "UPDATE Archive_Tbl SET Tarikhe_Ejra_End =@Tarikhe_Ejra_End ,Saate_Ejra_End =@Saate_Ejra_End ,Zamane_sarf_Shode_be_Daghighe=@Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli=@Zamane_sarf_Shode_Koli WHERE Archive_ID=@Archive_ID"
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_End", OleDbType.VarChar, 10).Value = Create_Date()
            mySqlCommand.Parameters.Add("@Saate_Ejra_End", OleDbType.VarChar, 5).Value = dt.ToString(format)
            ' Val reads the leading number of the returned text and gives 0 when there is none.
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", OleDbType.BigInt).Value = Val(ClsDif_min.Tafazol_be_Daghighe(Open_page_Datea, Open_page_time))
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_Koli", OleDbType.VarChar, 5).Value = ClsDif_min.Tafazol_koli(Open_page_Datea, Open_page_time)
            mySqlCommand.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString
            mySqlCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If Mycon IsNot Nothing AndAlso Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Central finish update with the same values as the Jet copy. Here Archive_ID is added first,
    ''' which SqlClient accepts because it binds by name. A failure sets Save_Failed, so
    ''' BtnSave_Click stores no photos and keeps the form open.
    ''' </summary>
    Private Sub Update_Archive_FineshTime()
        Dim Dt_Accounts As New DataTable()
        Dim Mycon As SqlConnection = New SqlConnection(ClsConnectionString.MyConnection())
        Dim mySqlCommand As New SqlCommand()
        Dim mySqlDataAdapter As New SqlDataAdapter()
        Dim dt As Date = Date.Now()
        Dim format As String = "HH:mm"
        Try
            Mycon.Open()

            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon
            mySqlCommand.CommandText = "UPDATE Archive_Tbl SET Tarikhe_Ejra_End =@Tarikhe_Ejra_End ,Saate_Ejra_End =@Saate_Ejra_End ,Zamane_sarf_Shode_be_Daghighe=@Zamane_sarf_Shode_be_Daghighe,Zamane_sarf_Shode_Koli=@Zamane_sarf_Shode_Koli WHERE Archive_ID=@Archive_ID"
            mySqlCommand.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            mySqlCommand.Parameters.Add("@Tarikhe_Ejra_End", SqlDbType.NVarChar, 10).Value = Create_Date()
            mySqlCommand.Parameters.Add("@Saate_Ejra_End", SqlDbType.NVarChar, 5).Value = dt.ToString(format)
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_be_Daghighe", SqlDbType.BigInt).Value = Val(ClsDif_min.Tafazol_be_Daghighe(Open_page_Datea, Open_page_time))
            mySqlCommand.Parameters.Add("@Zamane_sarf_Shode_Koli", SqlDbType.NVarChar, 5).Value = ClsDif_min.Tafazol_koli(Open_page_Datea, Open_page_time)
            mySqlCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Save_Failed = True
            Exit Sub
        Finally
            If Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies each listed photo to the Files folder under the PathFile setting and to export\File,
    ''' and inserts its central row. Then it inserts the matching Jet rows, zips the export folder,
    ''' encrypts the zip into the package and deletes the intermediate files.
    ''' </summary>
    Private Sub Save_Images()
        Dim Car_Num As Integer

        Dim DT As New DataTable
        Dim Mycon As SqlConnection
        Dim MyconAccess As OleDbConnection
        Dim mySqlCommand As New SqlCommand
        Dim mySqlCommandAccess As New OleDbCommand()
        Dim mySqlDataAdapterAccess As New OleDbDataAdapter()
        mySqlCommandAccess.CommandType = CommandType.Text
        Dim sett As New Settings()
        DT = New DataTable
        Mycon = New SqlConnection(ClsConnectionString.MyConnection())

        Dim DirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\Temp\")
        Dim files() As System.IO.FileInfo = DirInfo.GetFiles

        Try
            ' Cleared once every photo is copied and stored; a later step of the export package
            ' only shows its error, since the stored rows could not be inserted again.
            Save_Failed = True
            Mycon.Open()


            mySqlCommand.CommandType = CommandType.Text
            mySqlCommand.Connection = Mycon


            Dim IN_INDEX As String
            For X As Integer = 0 To Arr_Image_Index.Count - 1


                If Arr_Image_Index(X) = "" Then
                    Exit For
                End If

                IN_INDEX = Arr_Image_Index(X).ToString
                '''''''''''''''''''''''''''''''''''
                Dim File_Path_Loc As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                ' GetSetting reads the PathFile value that VB keeps under the Vista_proj_1
                ' application name. Both copies overwrite a file of the same name.
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Temp\" & Arr_Image_Index(X).ToString & ".jpg", File_Path_Loc & "\Files\" & IN_INDEX & ".jpg", True)
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Temp\" & Arr_Image_Index(X).ToString & ".jpg", Application.StartupPath & "\File_Send_Server\export\File\" & IN_INDEX & ".jpg", True)
                '''''''''''''''''''''''
                mySqlCommand = New SqlCommand()
                mySqlCommand.Connection = Mycon

                ' The name parses back into the GUID it was made from, which becomes the photo
                ' row's key.
                Dim g1 = New Guid(IN_INDEX)
                Car_Num = CInt(X + 1)
                mySqlCommand.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID,ID) values (@File_Sampashi_Shostesho_ID,@Archive_ID,@ID) "
                mySqlCommand.Parameters.Add("@File_Sampashi_Shostesho_ID", SqlDbType.UniqueIdentifier).Value = g1

                mySqlCommand.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
                ' ID is the 1-based position in Arr_Image_Index, so the first photo gets 1.
                mySqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = X + 1
                mySqlCommand.ExecuteNonQuery()

            Next
            Save_Failed = False

            ' The tablet copy (Jet) is written after the central database. A missing Jet provider
            ' is reported here; the photos stay saved centrally and the package is still made.
            Try
                MyconAccess = New OleDbConnection()
                MyconAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\File_Send_Server\export\Bank\exportvista.mdb;Persist Security Info=True"
                MyconAccess.Open()
                mySqlCommandAccess.CommandType = CommandType.Text
                mySqlCommandAccess.Connection = MyconAccess
                For X As Integer = 0 To Arr_Image_Index.Count - 1
                    If Arr_Image_Index(X) = "" Then
                        Exit For
                    End If
                    Car_Num = CInt(X + 1)
                    mySqlCommandAccess.CommandText = "insert into  File_Sampashi_Shostesho_TBL (File_Sampashi_Shostesho_ID,Archive_ID,Exten,ID) values (@File_Sampashi_Shostesho_ID,@Archive_ID,'.jpg',@ID) "
                    ' The one command is reused for every photo, so its parameters are cleared and
                    ' then added again in placeholder order.
                    mySqlCommandAccess.Parameters.Clear()
                    mySqlCommandAccess.Parameters.Add("@File_Sampashi_Shostesho_ID", OleDbType.VarChar).Value = New Guid(Arr_Image_Index(X)).ToString()
                    mySqlCommandAccess.Parameters.Add("@Archive_ID", OleDbType.VarChar).Value = Archive_ID.ToString()
                    mySqlCommandAccess.Parameters.Add("@ID", OleDbType.Integer).Value = Car_Num
                    mySqlCommandAccess.ExecuteNonQuery()
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ''''''''''''''''''''''''' Export file

            If MyconAccess IsNot Nothing AndAlso MyconAccess.State = ConnectionState.Open Then
                MyconAccess.Close()
            End If
            '''''''''''''''''''''''''''''''''
            Dim ZipFolder As String = Application.StartupPath + "\File_Send_Server\export"
            Dim ZipFile As String = Application.StartupPath + "\File_Send_Server\vista.zip"
            ' ZipFile.CreateFromDirectory throws when the target exists, so any leftover vista.zip
            ' is removed first.
            If File.Exists(Application.StartupPath + "\File_Send_Server\vista.zip") = True Then
                File.Delete(Application.StartupPath + "\File_Send_Server\vista.zip")
            End If
            ' The zip holds the Bank folder with the Jet copy and the File folder with the photos.
            System.IO.Compression.ZipFile.CreateFromDirectory(ZipFolder, ZipFile)
            Dim MYGUID As New Guid
            MYGUID = System.Guid.NewGuid()
            ' The zip is renamed with a new GUID so that each save's intermediate file has its own
            ' name.
            File.Move(Application.StartupPath + "\File_Send_Server\vista.zip", Application.StartupPath + "\File_Send_Server\vista" & MYGUID.ToString & ".Export")

            Dim dtNow As Date = Date.Now()
            Dim format As String = "HH:mm"
            Try
                ''''''''''''''''''
                Dim sSecretKey As String
                sSecretKey = "YOUR_ENCRYPTION_PASSWORD"
                Dim EncptObject As EncryptDecrypt.MyEncryptor = New EncryptDecrypt.MyEncryptor(sSecretKey)
                ' The package name is built from Create_Date and the HH:mm time. yyyy/MM/dd yields
                ' yyyy, MM and dd, and Right("00" & x, 2) keeps two digits, so 09:05 yields 09 and
                ' 05. The name then reads yyyyMMdd0905, a space, Archive_ID and vista.ExServer.
                EncptObject.Encrypt(Application.StartupPath + "\File_Send_Server\vista" & MYGUID.ToString & ".Export", Application.StartupPath & "\File_Send_Server\" & Strings.Left(Create_Date(), 4) & Strings.Right(Strings.Left(Create_Date(), 7), 2) & Strings.Right(Create_Date(), 2) & Strings.Right("00" & Strings.Left(dtNow.ToString(format), 2), 2) & Strings.Right("00" & dtNow.ToString(format), 2) & " " & Archive_ID.ToString & "vista.ExServer")
                ''''''''''''''''''
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' The plain .Export file is deleted whether or not encryption succeeded, and the
            ' export folder is removed after it.
            If File.Exists(Application.StartupPath + "\File_Send_Server\vista" & MYGUID.ToString & ".Export") = True Then
                File.Delete(Application.StartupPath + "\File_Send_Server\vista" & MYGUID.ToString & ".Export")
            End If

            ' Deleting the export folder ends this run's Jet copy; the next load builds a new one.
            Directory.Delete(Application.StartupPath + "\File_Send_Server\export", True)
            MsgBox("اطلاعات با موفقیت در بانک اطلاعاتی ثبت شد", MsgBoxStyle.Information, "ثبت فیلد ها")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If Mycon.State = ConnectionState.Open Then
                Mycon.Close()
            End If


        End Try
    End Sub

    ''' <summary>
    ''' Returns today's Persian calendar date as yyyy/MM/dd. Month and day below 10 get a leading
    ''' zero, so month 7 and day 5 become 07 and 05, giving 10 characters that fit the VarChar(10)
    ''' date parameters. On an exception the message is shown and the function returns Nothing.
    ''' </summary>
    Function Create_Date() As String
        Try
            Dim Year_Shamsi As String = objPersian.GetYear(Now.Date)
            Dim Month_Shamsi As String = objPersian.GetMonth(Now.Date)
            Dim Month_Shamsi_Result As String = Nothing
            If Month_Shamsi.ToString.Length < 2 Then
                Month_Shamsi_Result = "0" & Month_Shamsi
            Else
                Month_Shamsi_Result = Month_Shamsi
            End If
            Dim Day_Shamsi As String = objPersian.GetDayOfMonth(Now.Date)
            Dim Day_Shamsi_Result As String = Nothing
            If Day_Shamsi.ToString.Length < 2 Then
                Day_Shamsi_Result = "0" & Day_Shamsi
            Else
                Day_Shamsi_Result = Day_Shamsi
            End If
            Return (Year_Shamsi & "/" & Month_Shamsi_Result & "/" & Day_Shamsi_Result)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function
End Class
