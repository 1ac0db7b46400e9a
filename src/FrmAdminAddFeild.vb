' Lets an administrator define, edit and delete the fields attached to activity sections, stored
' in Faaliyat_Fields_Tbl. The grid of existing fields and the activity and section drop-downs are
' loaded on open, and picking the activity refills the sections list. Clicking a grid row copies
' it into the editor and stores its ID in This_Faaliyat_Fields_ID. That ID decides whether Save
' inserts or updates, and it names the row Delete removes. Each database action checks the user's
' ACL rights first, then refreshes the grid and resets the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Public Class FrmAdminAddFeild

    ''' <summary>
    ''' Holds the ID of the row being edited; -1 means a new field, so Save inserts rather than
    ''' updates.
    ''' </summary>
    Private This_Faaliyat_Fields_ID As Integer = -1

    Private Sub FrmAdminAddFeild_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Swaps in a Persian localization provider for all RadGrid text before the grid is filled.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        ' Loads activities first, which also loads the sections for the first activity, so both
        ' drop-downs are ready before any grid row is picked.
        Show_Faaliyat_List()
        Show_All_feilds()

        DrpFieldType.SelectedIndex = 0
        Clear_Form()
    End Sub

    ''' <summary>
    ''' Returns the editor to insert mode: with the ID back at -1, Save inserts and Delete is
    ''' disabled.
    ''' </summary>
    Private Sub Clear_Form()
        This_Faaliyat_Fields_ID = -1
        TxtFeild.Text = ""
        TxtNomre.Text = ""
        TxtVazn.Text = ""
        BtnDelete.Enabled = False
        BtnSave.Text = "ثبت"
    End Sub


    Public Sub Show_All_feilds()
        Dim tbl As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim adp As New SqlDataAdapter
        Try
            con.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = con
            cmd.CommandText = "StoredProcedure10"

            adp.SelectCommand = cmd
            ' The select command is executed here and then run again by Fill, which loads its rows
            ' into tbl.
            adp.SelectCommand.ExecuteNonQuery()

            adp.Fill(tbl)

            ' The row click handler reads the columns Faaliyat_Fields_ID, Faaliyate_Title,
            ' Bakhsh_Title, Field_Type_Title, Field, Vazn and Nomre, so this procedure's result
            ' set must supply them.
            GridDasturat.DataSource = tbl


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        Try
            ' The ID chooses the branch: -1 needs the add right, any other value needs the edit
            ' right.
            If This_Faaliyat_Fields_ID = -1 Then


                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.ساخت_فرم, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                Insert()
            Else

                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.ساخت_فرم, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                Update()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert()
        Dim tbl As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Try
            ' The activity is only checked for a selection here and is not written; the row stores
            ' just the section ID.
            If TxtFeild.Text.Length < 1 Or DrpBakhsh.Text = "" Or DrpFaaliyat.Text = "" Then
                MsgBox("وارد کردن عنوان فیلد و بخش و عنوان فعالیت الزامی است")
                Exit Sub
            End If

            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "insert into Faaliyat_Fields_Tbl (Bakhsh,Field,Field_Type,Vazn,Nomre) values (@Bakhsh,@Field,@Field_Type,@Vazn,@Nomre)"
            cmd.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = DrpBakhsh.SelectedValue
            cmd.Parameters.Add("@Field", SqlDbType.NVarChar, 50).Value = TxtFeild.Text
            ' Field types are stored one-based, so the first drop-down entry (index 0) is saved as
            ' 1.
            cmd.Parameters.Add("@Field_Type", SqlDbType.Int).Value = DrpFieldType.SelectedIndex + 1
            ' Val turns empty text into 0 and reads only the leading number, so "12abc" is saved
            ' as 12.
            cmd.Parameters.Add("@Vazn", SqlDbType.BigInt).Value = Val(TxtVazn.Text)
            cmd.Parameters.Add("@Nomre", SqlDbType.BigInt).Value = Val(TxtNomre.Text)
            cmd.ExecuteNonQuery()

            Clear_Form()
            Show_All_feilds()
            MsgBox("فیلد با موفقیت با بانک به اضافه شد")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub

    Private Sub Update()
        Dim tbl As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Try
            If TxtFeild.Text.Length < 1 Or DrpBakhsh.Text = "" Or DrpFaaliyat.Text = "" Then
                MsgBox("وارد کردن عنوان فیلد و بخش و عنوان فعالیت الزامی است")
                Exit Sub
            End If

            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "UPDATE Faaliyat_Fields_Tbl SET Bakhsh=@Bakhsh,Field=@Field,Field_Type=@Field_Type,Vazn=@Vazn,Nomre=@Nomre WHERE Faaliyat_Fields_ID=@Faaliyat_Fields_ID"
            ' Bound to the ID set by the grid click; Update runs only when that ID is not -1.
            cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = This_Faaliyat_Fields_ID
            cmd.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = DrpBakhsh.SelectedValue
            cmd.Parameters.Add("@Field", SqlDbType.NVarChar, 50).Value = TxtFeild.Text
            cmd.Parameters.Add("@Field_Type", SqlDbType.Int).Value = DrpFieldType.SelectedIndex + 1
            cmd.Parameters.Add("@Vazn", SqlDbType.BigInt).Value = Val(TxtVazn.Text)
            cmd.Parameters.Add("@Nomre", SqlDbType.BigInt).Value = Val(TxtNomre.Text)
            cmd.ExecuteNonQuery()

            Clear_Form()
            Show_All_feilds()
            MsgBox("فیلد با موفقیت با بانک به روز شد")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub


    Private Sub Show_Bakhsh_List(ByVal Faaliyat_ID As Integer)
        Dim BakhshTbl As New ClsBakhsh_Tbl
        Dim dtbBakhsh As New DataTable
        Try
            ' The section class is given the activity ID before its rows are requested, so the
            ' list holds only that activity's sections.
            BakhshTbl.Faaliyat_ID = Faaliyat_ID

            DrpBakhsh.DataSource = BakhshTbl.Fun_Bakhsh_Tbl_Select_ALL
            ' DataSource is set before DisplayMember and ValueMember, so bound items briefly show
            ' as row objects; the activity handler filters that case out.
            DrpBakhsh.DisplayMember = "Bakhsh_Title"
            DrpBakhsh.ValueMember = "Bakhsh_ID"

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub


    Private Sub Show_Faaliyat_List()
        Dim FaaliyatTbl As New ClsFaaliyat_Tbl
        Dim dtbFaaliyat As New DataTable
        Try
            dtbFaaliyat = FaaliyatTbl.Fun_Faaliyat_Tbl_Select_ALL
            DrpFaaliyat.DataSource = dtbFaaliyat
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"

            ' If no activity exists, SelectedItem is Nothing and the resulting exception lands in
            ' the catch below.
            Show_Bakhsh_List(DrpFaaliyat.SelectedItem.Value)
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub


    Private Sub RadButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        Frm_ViewCreateForm.Form_Title = DrpFaaliyat.Text
        Frm_ViewCreateForm.This_Faaliyat_ID = DrpFaaliyat.SelectedValue
        Frm_ViewCreateForm.ShowDialog()
        ' The form's default instance is disposed after the dialog closes, so the next open starts
        ' with a fresh one.
        Frm_ViewCreateForm.Dispose()

    End Sub

    Private Sub GridDasturat_Click(sender As System.Object, e As System.EventArgs) Handles GridDasturat.Click
        If GridDasturat.CurrentRow Is Nothing Then Exit Sub
        If GridDasturat.CurrentRow.Cells("Faaliyat_Fields_ID").Value <> Nothing Then
            This_Faaliyat_Fields_ID = GridDasturat.CurrentRow.Cells("Faaliyat_Fields_ID").Value
            ' Setting the activity fires SelectedIndexChanged, which reloads the sections, so the
            ' section must be chosen after this line or it would be lost.
            DrpFaaliyat.SelectedIndex = DrpFaaliyat.FindString(GridDasturat.CurrentRow.Cells("Faaliyate_Title").Value.ToString)
            DrpBakhsh.SelectedIndex = DrpBakhsh.FindString(GridDasturat.CurrentRow.Cells("Bakhsh_Title").Value.ToString)
            ' FindString matches by leading text, so each drop-down is matched on the title shown
            ' in the grid, not on a stored ID.
            DrpFieldType.SelectedIndex = DrpFieldType.FindString(GridDasturat.CurrentRow.Cells("Field_Type_Title").Value.ToString)

            ' Only a picked row enables Delete, so Delete always has a real ID rather than -1.
            BtnDelete.Enabled = True
            BtnSave.Text = "به روز رسانی"
            TxtFeild.Text = GridDasturat.CurrentRow.Cells("Field").Value
            ' Weight and score may be NULL in the table; those show as empty boxes, which Val
            ' later saves as 0.
            If Not IsDBNull(GridDasturat.CurrentRow.Cells("Vazn").Value) Then
                TxtVazn.Text = GridDasturat.CurrentRow.Cells("Vazn").Value
            Else
                TxtVazn.Text = ""
            End If

            If Not IsDBNull(GridDasturat.CurrentRow.Cells("Nomre").Value) Then
                TxtNomre.Text = GridDasturat.CurrentRow.Cells("Nomre").Value
            Else
                TxtNomre.Text = ""
            End If

        End If
    End Sub

    Private Sub RadButton5_Click(sender As System.Object, e As System.EventArgs) Handles RadButton5.Click
        Clear_Form()
    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        Dim tbl As New DataTable
        Dim objFaaliyat As New ClsFaaliyat_Tbl

        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.ساخت_فرم, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If


        Try

            ' Any row returned means the field is already in use, and deletion is refused.
            tbl = objFaaliyat.Fun_Faaliyat_Fields_Tbl_Select_Faaliyat_Fields_ID(This_Faaliyat_Fields_ID)

            If tbl.Rows.Count > 0 Then
                MsgBox("فیلد انتخاب شده مورد استفاده قرار گرفته است، امکان حذف وجود نداد", MsgBoxStyle.Information, "فیلدها")
                Exit Sub
            End If

            objFaaliyat.Sub_Faaliyat_Fields_Tbl_Delete_With_Faaliyat_Fields_ID(This_Faaliyat_Fields_ID)
            Show_All_feilds()
            Clear_Form()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DrpFaaliyat_SelectedIndexChanged(sender As System.Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpFaaliyat.SelectedIndexChanged
        ' Skips the bind-time event where items still display as "System.Data.DataRowView", before
        ' the display and value members are set.
        If DrpFaaliyat.SelectedItem.Text <> "System.Data.DataRowView" Then
            Show_Bakhsh_List(DrpFaaliyat.SelectedItem.Value)
        End If
    End Sub

End Class
