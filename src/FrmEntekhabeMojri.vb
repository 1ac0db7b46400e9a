''' <summary>
''' Lets the user pick an executor through a chain of dependent drop-downs (mantaghe, then nahiye,
''' then sherkat, then personnel) plus a tablet, then confirms a date. Each loader reads the
''' previous list's SelectedValue, so Load must run them in order, and changing an upper list
''' reloads the lists below it. Before showing the form, callers set Tarikh_Dastoor_Mojri and
''' Dastor_type. On a valid date, the click handler copies the selection into shared members of the
''' form picked by Dastor_type, then closes with DialogResult.OK.
''' </summary>
Public Class FrmEntekhabeMojri

    Public Enum Enum_dastor_type As Short

        روزانه = 1

        کلی = 2

    End Enum

    Private ObjAcl As New ACL
    Private Profile_ID As Integer = 1
    Private Gajet_ID As Integer = 1
    ''' <summary>
    ''' Lowest accepted date as a yyyymmdd-style integer. At 0, any numeric ten-character entry
    ''' passes the check.
    ''' </summary>
    Public Tarikh_Dastoor_Mojri As Integer = 0
    ''' <summary>
    ''' Chooses which target forms receive the selection. It defaults to روزانه when the caller
    ''' leaves it unset.
    ''' </summary>
    Public Dastor_type As Enum_dastor_type = Enum_dastor_type.روزانه
    Private Sub FrmEntekhabeMojri_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Get_Manategh()
        Call Get_Navahi()
        Call Get_Sherkat()
        Call Get_Personal()
        Call Tablet_list()
    End Sub
    Private Sub Get_Manategh()
        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh(FrmBazres.Current_Personal_ID)
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"
        ' Preselects the user's current mantaghe so that Get_Navahi, which Load calls next, reads
        ' a real SelectedValue.
        Dim aa As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = aa
    End Sub
    Private Sub Get_Navahi()
        ' The nahiye list is filtered by both the current person and the selected mantaghe.
        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"
        DrpNavahi.SelectedIndex = 0
    End Sub
    Private Sub Get_Sherkat()
        Dim ClsSherkat_Tbl As New ClsSherkat_Tbl
        DrpSherkat.DataSource = ClsSherkat_Tbl.Fun_Sherkat_Tbl_Select_ALL(DrpNavahi.SelectedValue)
        DrpSherkat.DisplayMember = "Sherkat_Title"
        DrpSherkat.ValueMember = "Sherkat_ID"
        DrpSherkat.SelectedIndex = 0
    End Sub
    Private Sub Get_Personal()
        ' Personnel are filtered by all three upper selections, so this must run after
        ' Get_Sherkat.
        DrpPersonal.DataSource = ObjAcl.Get_Personal_list(DrpManategh.SelectedValue, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
        DrpPersonal.DisplayMember = "FnameLname"
        DrpPersonal.ValueMember = "Profile_ID"
        DrpPersonal.SelectedIndex = 0
    End Sub
    Private Sub Tablet_list()
        Dim ClsGajet_Tbl As New ClsGajet_Tbl
        DrpGajet.DataSource = ClsGajet_Tbl.Fun_Gajet_Tbl_Select_ALL()
        DrpGajet.DisplayMember = "Gajet_Title"
        DrpGajet.ValueMember = "Gajet_ID"
        DrpGajet.SelectedIndex = 0
        ' Seeds Gajet_ID from the first tablet, so it holds a value even if the user never touches
        ' DrpGajet.
        Gajet_ID = DrpGajet.SelectedValue
    End Sub
    Private Sub DrpManategh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        On Error Resume Next
        ' The text check skips the moment during data binding when an item still shows the row
        ' type name instead of its display field. On Error Resume Next swallows failures such as a
        ' Nothing SelectedItem.
        If DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            ' Clears the lower lists first so their handlers see no stale rows while Get_Navahi
            ' rebinds. The sherkat and personnel lists then refill through the DrpNavahi and
            ' DrpSherkat handlers.
            DrpNavahi.DataSource = Nothing
            DrpSherkat.DataSource = Nothing
            DrpPersonal.DataSource = Nothing
            Call Get_Navahi()
        End If
    End Sub
    Private Sub DrpNavahi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error Resume Next
        If DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then Call Get_Sherkat()
    End Sub
    Private Sub DrpSherkat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpSherkat.SelectedIndexChanged
        On Error Resume Next
        If DrpSherkat.SelectedItem.Text <> "System.Data.DataRowView" Then Call Get_Personal()
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        If MaskedTextBox1.Text.Length = 10 Then
            ' Builds an eight-digit number from the masked text by taking the first four, the
            ' sixth and seventh, and the last two characters. For example, "1111/22/33" becomes
            ' 11112233, which must be at least Tarikh_Dastoor_Mojri.
            If Val(Strings.Left(MaskedTextBox1.Text, 4) + Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) + Strings.Right(MaskedTextBox1.Text, 2)) >= Tarikh_Dastoor_Mojri = True Then


                If Dastor_type = Enum_dastor_type.روزانه Then
                    ' Mojri_Name joins the visible text of all five lists with "/" in list order.
                    FrmDaturKar_2.Mojri_Name = DrpManategh.Text + "/" + DrpNavahi.Text + "/" + DrpSherkat.Text + "/" + DrpPersonal.Text + "/" + DrpGajet.Text
                    FrmDaturKar_2.Profile_ID = DrpPersonal.SelectedValue
                    ' Gajet_ID is set when the tablet list loads and kept by the DrpGajet handler.
                    FrmDaturKar_2.Gajet_ID = Gajet_ID
                ElseIf Dastor_type = Enum_dastor_type.کلی Then
                    FrmDastourKarModatdar.Mojri_Name = DrpManategh.Text + "/" + DrpNavahi.Text + "/" + DrpSherkat.Text + "/" + DrpPersonal.Text + "/" + DrpGajet.Text
                    FrmDastourKarModatdar.Profile_ID = DrpPersonal.SelectedValue
                    FrmDastourKarModatdar.Gajet_ID = Gajet_ID
                    ' Only the کلی path passes the entered date on, as text.
                    FrmDastourKarModatdar.TarikhDastour = MaskedTextBox1.Text
                    ' The کلی path also fills the same values into Excel_File_Import, so either
                    ' form can use the selection.
                    Excel_File_Import.Mojri_Name = DrpManategh.Text + "/" + DrpNavahi.Text + "/" + DrpSherkat.Text + "/" + DrpPersonal.Text + "/" + DrpGajet.Text
                    Excel_File_Import.Profile_ID = DrpPersonal.SelectedValue
                    Excel_File_Import.Gajet_ID = Gajet_ID
                End If
                ' Setting DialogResult tells a ShowDialog caller that the target forms were
                ' filled. Closing by other means leaves them untouched.
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Else
                MsgBox("تاریخ قبل از تاریخ روز نمی توان وارد نمود ", MsgBoxStyle.Critical, "اشکال")
                MaskedTextBox1.Focus()
            End If
        Else
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
        End If

    End Sub

    Private Sub RadDropDownList3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpPersonal.SelectedIndexChanged
        On Error Resume Next
        ' Keeps Profile_ID in step with the personnel list, skipping the same binding placeholder
        ' as the other handlers.
        If DrpPersonal.SelectedItem.Text <> "System.Data.DataRowView" Then Profile_ID = DrpPersonal.SelectedValue

    End Sub

    Private Sub RadDropDownList4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpGajet.SelectedIndexChanged
        On Error Resume Next
        If DrpGajet.SelectedItem.Text <> "System.Data.DataRowView" Then Gajet_ID = DrpGajet.SelectedValue

    End Sub
End Class
