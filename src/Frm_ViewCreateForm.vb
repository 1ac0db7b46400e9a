' Builds a data-entry form when it loads, using database rows: it reads the sections of one
' activity, then runs a stored procedure for each section to get its fields and adds a group box
' of check boxes, radio buttons and text boxes to Panel2. Form_Title and This_Faaliyat_ID must be
' set before the form loads, because Load reads both. Last_group_height is shared state that
' stacks each new group box below the one before it, so sections appear in the order the section
' table returns them. The header labels show the current Persian-calendar date and the time.
Imports System.Data.SqlClient

Public Class Frm_ViewCreateForm
    Public Form_Title As String
    ''' <summary>
    ''' Stays -1 unless the caller sets it, and is passed to the section query and to every field
    ''' query.
    ''' </summary>
    Public This_Faaliyat_ID As Integer = -1
    Dim Cel_Count As Integer = 1
    Dim Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar


    ''' <summary>
    ''' Top of the next group box in Panel2. design adds each group's height plus a 15 pixel gap, so
    ''' a first group 100 high moves it from 350 to 465.
    ''' </summary>
    Dim Last_group_height As Integer = 350
    Private Sub FrmSampashi_Shostesho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Fill_Page_lables()
        Design_Groups()
    End Sub
    Private Sub Fill_Page_lables()

        Today_Date = Create_Date()
        LblDate.Text = "تاریخ : " & Today_Date
        LblFaaliyat.Text = Form_Title
        LblPMcode.Text = "کد PM : 565656856989864"
        ' Hour and minute are padded to two digits, so 9:05 shows as 09:05.
        LblTime.Text = "ساعت : " & Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00")
        Dim oTime As Date
        oTime = DateTime.Now
        Dim format = "HH:mm"
    End Sub
    Private Sub Design_Groups()
        Dim ObjBakhshSelect As New ClsBakhsh_Tbl
        Dim DT_bakhsh As New DataTable
        Try
            ObjBakhshSelect.Faaliyat_ID = This_Faaliyat_ID
            DT_bakhsh = ObjBakhshSelect.Fun_Bakhsh_Tbl_Select_ALL
            For i = 0 To DT_bakhsh.Rows.Count - 1

                ' Each section gets its own query and group box. An error inside show_fields is
                ' shown there, and the loop goes on to the next section.
                show_fields(DT_bakhsh.Rows(i).Item("Bakhsh_ID").ToString, DT_bakhsh.Rows(i).Item("Bakhsh_Title").ToString)

            Next

            ' Runs after all groups are added and places the save button 15 pixels below
            ' GroupImages.
            btnSave.Top = GroupImages.Top + GroupImages.Height + 15
        Catch ex As Exception
            ' Reached if the section list can't be read or a later step throws. Sections already
            ' drawn stay on the form.
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try

    End Sub
    Sub show_fields(ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Dim _dtView As New DataTable
        Dim _oConnection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim _oCommand As New SqlCommand
        Dim _oDataAdapter As New SqlDataAdapter
        Dim IsDelete As Boolean = False

        Try
            _oConnection.Open()
            _oCommand.CommandType = CommandType.StoredProcedure
            _oCommand.Connection = _oConnection
            ' Takes the activity id as BigInt and the section id as Int. design treats each
            ' returned row as one field.
            _oCommand.CommandText = "StoredProcedure6"


            _oCommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = This_Faaliyat_ID
            _oCommand.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = Bakhsh


            _oDataAdapter.SelectCommand = _oCommand
            _oDataAdapter.SelectCommand.ExecuteNonQuery()
            _oDataAdapter.Fill(_dtView)

            design(_dtView, Bakhsh, Bakhsh_Title)
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' Closes the connection whether the query and drawing succeeded or failed.
            If _oConnection.State = ConnectionState.Open Then _oConnection.Close()
        End Try

    End Sub
    Sub design(ByVal DT As DataTable, ByVal Bakhsh As Integer, ByVal Bakhsh_Title As String)
        Dim left, top As Integer
        Try
            left = 400
            top = 30
            Dim Gp As New Telerik.WinControls.UI.RadGroupBox
            Dim oCheckBox As CheckBox
            Dim OLabel1, OLbl As Label
            Dim orbn As RadioButton
            Dim OLABEL2 As Label
            Dim oTexBox As TextBox

            Gp.Name = "VISTA" & Bakhsh
            Gp.Text = Bakhsh_Title
            ' Starts at the current stack position with a placeholder height of 50, which is
            ' replaced once the rows are laid out.
            Gp.Location = New Point(15, Last_group_height)
            Gp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Gp.Size = New Size(600, 50)

            Panel2.Controls.Add(Gp)

            For i = 0 To DT.Rows.Count - 1
                ' Field_Type 1, 2 and 3 pick a check box, a radio button or a labelled text box.
                ' Any other value adds no control but still uses a grid slot, because the position
                ' update below runs for every row.
                Select Case DT.Rows(i).Item("Field_Type").ToString
                    Case 1
                        oCheckBox = New CheckBox
                        ' Each name joins a type prefix with Faaliyat_Fields_ID, so an input can
                        ' be matched back to its field by name. Labels use LBL for all three
                        ' types.
                        oCheckBox.Name = "CHK" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        oCheckBox.Text = ""
                        oCheckBox.Location = New Point(left + 85, top)
                        oCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
                        oCheckBox.Size = New Size(15, 15)
                        oCheckBox.Cursor = Cursors.Hand
                        If DT.Rows(i).Item("Has_default_Value") = 1 Then oCheckBox.Checked = True


                        OLbl = New Label
                        OLbl.Name = "LBL" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        OLbl.Text = DT.Rows(i).Item("Field").ToString
                        OLbl.Location = New Point(left + 100, top)
                        OLbl.AutoSize = True
                        Gp.Controls.Add(oCheckBox)
                        Gp.Controls.Add(OLbl)
                    Case 2

                        ' All radio buttons of one section share the group box as their container,
                        ' so WinForms lets only one of them be checked at a time.
                        orbn = New RadioButton
                        orbn.Name = "RBN" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        orbn.Text = ""
                        orbn.Location = New Point(left + 85, top)
                        orbn.RightToLeft = System.Windows.Forms.RightToLeft.No
                        orbn.Size = New Size(15, 15)
                        orbn.Cursor = Cursors.Hand
                        If DT.Rows(i).Item("Has_default_Value") = 1 Then orbn.Checked = True

                        OLABEL2 = New Label
                        OLABEL2.Name = "LBL" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        OLABEL2.Text = DT.Rows(i).Item("Field").ToString
                        OLABEL2.Location = New Point(left + 100, top)
                        OLABEL2.AutoSize = True
                        Gp.Controls.Add(orbn)
                        Gp.Controls.Add(OLABEL2)
                    Case 3
                        oTexBox = New TextBox
                        oTexBox.Name = "TXT" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        oTexBox.Text = ""
                        oTexBox.Location = New Point(left + 10, top)
                        oTexBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        oTexBox.Size = New Size(90, 20)

                        OLabel1 = New Label
                        OLabel1.Name = "LBL" & DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                        OLabel1.Text = DT.Rows(i).Item("Field").ToString & " :"
                        OLabel1.Location = New Point(left + 100, top + 3)
                        OLabel1.AutoSize = True
                        Gp.Controls.Add(oTexBox)
                        Gp.Controls.Add(OLabel1)

                End Select
                ' Slots run 400, 200, 0 and then wrap to 400 one row lower. With four fields, the
                ' fourth sits at left 400, top 60.
                If left = 0 Then
                    left = 400
                    top = top + 30
                Else
                    left = left - 200
                End If
            Next

            ' With four fields, top ends at 60 and the height is 100. With no fields, top stays 30
            ' and the group is 70 high.
            Gp.Height = top + 40

            Last_group_height = Last_group_height + (Gp.Height + 15)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Function Create_Date() As String
        Dim shamsi As String
        Dim shamsi_month As String
        Dim shamsi_day As String
        Try

            ' Year, month and day come from PersianCalendar for today. Month and day are padded to
            ' two digits so the result reads year/MM/dd, with month 7 becoming 07.
            shamsi = objPersian.GetYear(Now.Date)
            shamsi_month = objPersian.GetMonth(Now.Date)
            If shamsi_month.ToString.Length < 2 Then
                shamsi_month = "0" & shamsi_month
            End If
            shamsi_day = objPersian.GetDayOfMonth(Now.Date)
            If shamsi_day.ToString.Length < 2 Then
                shamsi_day = "0" & shamsi_day
            End If

            Create_Date = shamsi & "/" & shamsi_month & "/" & shamsi_day
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On an error the message is shown and the function returns Nothing, so the date label
            ' shows only its prefix.
            Exit Function
        End Try
    End Function
End Class
