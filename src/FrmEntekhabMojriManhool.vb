' Collects a choice of region, district, company, person and gadget, and passes them to
' FrmDastourManhoolMap. On load each dropdown is filled in dependency order: districts are queried
' with the selected region, and people are queried with the selected region, district and company.
' Changing a selection reloads the next list down. Confirming stores a combined display name and
' two selected IDs on FrmDastourManhoolMap, then closes the form with OK.
Imports Telerik.WinControls.UI

Public Class FrmEntekhabMojriManhool

    Enum Enum_dastor_type As Short
        روزانه = 1
        کلی = 2
    End Enum

    Dim ObjAcl As New ACL
    Dim Profile_ID As Integer = 1
    Dim Gajet_ID As Integer = 1
    Public Dastor_type As Enum_dastor_type = Enum_dastor_type.روزانه

    Private Sub FrmEntekhabMojriManhool_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Order matters: each Get_ routine reads SelectedValue from the dropdowns filled before
        ' it.
        Call Get_Manategh()
        Call Get_Navahi()
        Call Get_Sherkat()
        Call Get_Personal()
        Call Tablet_list()


    End Sub


    Private Sub Get_Manategh()

        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh()
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"
        ' The region preselected on open is the one FrmBazres currently holds.
        Dim Mantaghe_ID As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = Mantaghe_ID
    End Sub

    Private Sub Get_Navahi()

        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"
        DrpNavahi.SelectedIndex = 0
    End Sub

    Private Sub Get_Sherkat()
        Dim Sherkat_Tbl As New ClsSherkat_Tbl
        ' Companies come from an unfiltered select-all, so reloading them after a district change
        ' resets the selection rather than narrowing the list.
        DrpSherkat.DataSource = Sherkat_Tbl.Fun_Sherkat_Tbl_Select_ALL
        DrpSherkat.DisplayMember = "Sherkat_Title"
        DrpSherkat.ValueMember = "Sherkat_ID"
        DrpSherkat.SelectedIndex = 0
    End Sub

    Private Sub Get_Personal()

        DrpPersonal.DataSource = ObjAcl.Get_Personal_list(DrpManategh.SelectedValue, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
        DrpPersonal.DisplayMember = "FnameLname"
        DrpPersonal.ValueMember = "Profile_ID"
        DrpPersonal.SelectedIndex = 0

    End Sub

    Private Sub Tablet_list()
        Dim Gajet_Tbl As New ClsGajet_Tbl
        DrpGajet.DataSource = Gajet_Tbl.Fun_Gajet_Tbl_Select_ALL
        DrpGajet.DisplayMember = "Gajet_Title"
        DrpGajet.ValueMember = "Gajet_ID"
        DrpGajet.SelectedIndex = 0
    End Sub


    Private Sub DrpManategh_SelectedIndexChanged(sender As System.Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        On Error Resume Next
        ' Skips reloading while the item text is still the raw DataRowView type name, as shown
        ' before DisplayMember is applied to a newly bound source.
        If DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Me.Get_Navahi()
        End If
    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(sender As System.Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error Resume Next
        If DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Me.Get_Sherkat()
        End If
    End Sub

    Private Sub DrpSherkat_SelectedIndexChanged(sender As System.Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpSherkat.SelectedIndexChanged
        On Error Resume Next
        If DrpSherkat.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Me.Get_Personal()
        End If
    End Sub

    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click

        ' Joins the five visible texts with slashes, for example region A, district B, company C,
        ' person D, gadget E give A/B/C/D/E.
        FrmDastourManhoolMap.MojriManhool_Name = DrpManategh.Text & "/" & DrpNavahi.Text & "/" & DrpSherkat.Text & "/" & DrpPersonal.Text & "/" & DrpGajet.Text
        ' This is the Profile_ID column, because it is DrpPersonal's ValueMember.
        FrmDastourManhoolMap.ProfileManhool_ID = DrpPersonal.SelectedValue
        FrmDastourManhoolMap.GajetManhool_ID = DrpGajet.SelectedValue
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
