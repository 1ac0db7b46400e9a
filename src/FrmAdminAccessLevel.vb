''' <summary>
''' Loads, edits and stores the view, insert, update and delete rights per form shown in
''' GridDasturat, either for a profile or for a role's default set. On load This_Role_ID picks which
''' set to show, and Show_this_Profile_ID_permision fills the grid from ClsAL_Tbl, falling back to
''' every AL_Tbl row with all flags off when nothing is stored. The check buttons change only the
''' grid. Saving deletes the stored set and inserts one row per grid row, with This_Role_ID choosing
''' between the role and the profile methods. Callers must set both ids before the form loads.
''' </summary>
Public Class FrmAdminAccessLevel
    ''' <summary>
    ''' Profile whose own rights are shown when This_Role_ID is not positive; it is also handed to
    ''' ClsAL_Tbl on every save.
    ''' </summary>
    Public This_Profile_ID As Integer
    ''' <summary>Set by the roles window: the form then shows and stores that role's rights.</summary>
    Public This_Role_ID As Integer

    ''' <summary>
    ''' Chooses which ClsAL_Tbl query Show_this_Profile_ID_permision runs: value 1 reads the
    ''' profile's own rows, value 2 reads a role's default rows.
    ''' </summary>
    Enum Enum_Type As Int16
        شخصی_سازی_شده = 1
        استفاده_از_الگوی_رول = 2
    End Enum

#Region "FORM EVENTS"
    Private Sub FrmAdminAccessLevel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Installs MiveRa.PersianRGLP as the grid localization provider before any grid is filled.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New MiveRa.PersianRGLP
        ' Opened from the roles window, the form shows that role's rights; otherwise it opens on the
        ' profile's own rights, whatever DrpRole shows.
        If This_Role_ID > 0 Then
            Show_this_Profile_ID_permision(This_Role_ID, Enum_Type.استفاده_از_الگوی_رول)
        Else
            Show_this_Profile_ID_permision(This_Profile_ID, Enum_Type.شخصی_سازی_شده)
        End If
        ' Runs after the grid is filled, so BtnDelete starts disabled whichever set was loaded.
        clear_form()
    End Sub
#End Region

#Region "Functions"


    Private Sub Show_Role_List()
        Dim CLS As New ClsRole_Tbl
        Try
            DrpRole.DataSource = CLS.Fun_Role_Tbl_Select_ALL
            DrpRole.DisplayMember = "Title"
            DrpRole.ValueMember = "Role_id"
            DrpRole.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clear_form()
        BtnDelete.Enabled = False
    End Sub

    Private Sub Show_all()
        Dim Cls As New ClsAL_Tbl
        Dim dt As New DataTable
        Try
            ' Unfiltered list of AL_Tbl rows, used to give the grid one row per form when no
            ' rights are stored for the requested id.
            dt = Cls.Fun_AL_Tbl_Select_ALL
            GridDasturat.DataSource = dt
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش نقش ها ", MsgBoxStyle.Exclamation, "نقش ها")
        End Try

    End Sub


    Private Sub Show_this_Profile_ID_permision(ByVal ID As Integer, ByVal Type As Enum_Type)
        Dim Cls As New ClsAL_Tbl
        Dim dt As New DataTable
        Try
            Select Case Type
                Case Enum_Type.شخصی_سازی_شده
                    dt = Cls.Fun_AL_Tbl_show_this_Profile_ID_permision(ID)
                Case Enum_Type.استفاده_از_الگوی_رول
                    dt = Cls.Fun_AL_Tbl_show_Default_Accesslevel_Role_ID_permision(ID)
            End Select
            ' An empty result means nothing is stored for this id, so the else branch shows the
            ' full list with every flag off instead of an empty grid.
            If dt.Rows.Count > 0 Then
                GridDasturat.DataSource = dt
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        For j = 0 To GridDasturat.Rows.Count - 1
                            ' Rows are matched by AL_ID and the four flags are copied in their
                            ' string form; a stored row with no matching grid row is skipped.
                            If dt.Rows(i).Item("AL_ID").ToString = GridDasturat.Rows(j).Cells("AL_ID").Value.ToString Then
                                GridDasturat.Rows(j).Cells("View_data").Value = dt.Rows(i).Item("View_data").ToString
                                GridDasturat.Rows(j).Cells("Insert_data").Value = dt.Rows(i).Item("Insert_data").ToString
                                GridDasturat.Rows(j).Cells("Update_data").Value = dt.Rows(i).Item("Update_data").ToString
                                GridDasturat.Rows(j).Cells("Delete_data").Value = dt.Rows(i).Item("Delete_data").ToString
                            End If
                        Next
                    Next
                End If
            Else
                ' Show_all replaces the grid's data source, so the loop below clears flags on the
                ' full list.
                Show_all()
                For i = 0 To GridDasturat.Rows.Count - 1
                    GridDasturat.Rows(i).Cells("View_data").Value = False
                    GridDasturat.Rows(i).Cells("Insert_data").Value = False
                    GridDasturat.Rows(i).Cells("Update_data").Value = False
                    GridDasturat.Rows(i).Cells("Delete_data").Value = False
                Next
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش نقش ها ", MsgBoxStyle.Exclamation, "نقش ها")
        End Try
    End Sub

#End Region

#Region "BTN"
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim dt As New DataTable
        Dim Cls As New ClsAL_Tbl
        Try
            Cls.Profile_ID = This_Profile_ID
            Cls.Role_ID = This_Role_ID
            ' Deleting before the insert loop makes a save replace the whole stored set; a failure
            ' partway leaves only the rows inserted so far, and the catch just shows a message.
            If This_Role_ID > 0 Then Cls.Sub_Role_AL_Tbl_Delete() Else Cls.Sub_AL_Tbl_Delete_With_Role_id()
            For i = 0 To GridDasturat.Rows.Count - 1
                ' One Cls instance is reused, so each row must overwrite all five properties
                ' before its insert call runs.
                Cls.View_data = GridDasturat.Rows(i).Cells("View_data").Value
                Cls.Insert_data = GridDasturat.Rows(i).Cells("Insert_data").Value
                Cls.Update_data = GridDasturat.Rows(i).Cells("Update_data").Value
                Cls.Delete_data = GridDasturat.Rows(i).Cells("Delete_data").Value
                Cls.Froms_id = GridDasturat.Rows(i).Cells("Froms_id").Value
                If This_Role_ID > 0 Then Cls.Sub_Role_AL_Tbl_Insert() Else Cls.Sub_AL_Tbl_Insert()
            Next
            MsgBox("دسترسی های مربوط به نقش مورد نظر با موفقیت به روز شدند ", MsgBoxStyle.Information, "نقش ها")
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت نقش ها ", MsgBoxStyle.Exclamation, "نقش ها")
        End Try
    End Sub


    Private Sub BtnCheckAll_Click(sender As Object, e As EventArgs) Handles BtnCheckAll.Click
        Check_Uncheck_all(True)
    End Sub
    ''' <summary>
    ''' Changes only the grid cells on every row; nothing is stored until BtnSave is clicked.
    ''' </summary>
    Private Sub Check_Uncheck_all(ByVal VALUE As Boolean)
        For i = 0 To GridDasturat.Rows.Count - 1
            GridDasturat.Rows(i).Cells("View_data").Value = VALUE
            GridDasturat.Rows(i).Cells("Insert_data").Value = VALUE
            GridDasturat.Rows(i).Cells("Update_data").Value = VALUE
            GridDasturat.Rows(i).Cells("Delete_data").Value = VALUE
        Next
    End Sub

    Private Sub BtnUncheckAll_Click(sender As Object, e As EventArgs) Handles BtnUncheckAll.Click
        Check_Uncheck_all(False)
    End Sub

    Private Sub DrpRole_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpRole.SelectedIndexChanged
        ' Skips the event while the item text is still the type name, which shows before
        ' DisplayMember is applied during binding.
        If DrpRole.SelectedItem.Text <> "System.Data.DataRowView" Then
            If DrpRole.Text = "شخصی سازی شده" Then
                Show_this_Profile_ID_permision(This_Profile_ID, Enum_Type.شخصی_سازی_شده)
                BtnSave.Text = "ثبت"
            Else 'الگو
                ' Passes DrpRole.SelectedIndex, the list position, as the id for the role template
                ' query. Changing BtnSave's caption does not change what is saved, because
                ' BtnSave_Click still routes by This_Role_ID.
                Show_this_Profile_ID_permision(DrpRole.SelectedIndex, Enum_Type.استفاده_از_الگوی_رول)
                BtnSave.Text = "ثبت الگو برای کاربر"
            End If
        End If
    End Sub
#End Region

End Class
