' A dialog that fills cascading drop-down lists of regions, sub-areas, companies, persons and
' devices, then hands the chosen names and IDs to FrmAmaliyateLooleSabt. Each list after the first
' reads the SelectedValue of the lists above it, so loading order matters. Changing the region
' reloads sub-areas, changing the sub-area reloads companies, and changing the company reloads
' persons. Confirming writes to shared fields on FrmAmaliyateLooleSabt and closes with OK.
Imports Telerik.WinControls.UI.Data

Public Class FrmEntekhabMojriloole

    Dim ObjAcl As New ACL
    Public Dastor_type As Enum_dastor_type = Enum_dastor_type.روزانه

    Public Enum Enum_dastor_type As Short
        روزانه = 1
        کلی = 2
    End Enum

    Dim Profile_ID As Integer = 1
    Dim Gajet_ID As Integer = 1


    ''' <summary>
    ''' The calls run top-down because Get_Navahi needs the selected region and Get_Personal needs
    ''' region, sub-area and company.
    ''' </summary>
    Private Sub FrmEntekhabMojriloole_Load(sender As Object, e As EventArgs) Handles Me.Load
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

        ' Preselects the region that FrmBazres holds as current, so the sub-area list starts
        ' filtered to it.
        Dim mantaghe_ID As Int64 = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = mantaghe_ID

    End Sub

    Private Sub Get_Navahi()

        ' Sub-areas are filtered by both the current person on FrmBazres and the chosen region.
        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"
        DrpNavahi.SelectedIndex = 0


    End Sub

    Private Sub Get_Sherkat()

        Dim ObjclsSherkat_Tbl As New ClsSherkat_Tbl


        DrpSherkat.DataSource = ObjclsSherkat_Tbl.Fun_Sherkat_Tbl_Select_ALL
        DrpSherkat.DisplayMember = "Sherkat_Title"
        DrpSherkat.ValueMember = "Sherkat_ID"
        DrpSherkat.SelectedIndex = 0

    End Sub

    Private Sub Get_Personal()

        ' Persons are narrowed by all three upper selections, so this list must load after them.
        DrpPersonal.DataSource = ObjAcl.Get_Personal_list(DrpManategh.SelectedValue, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
        DrpPersonal.DisplayMember = "FnameLname"
        DrpPersonal.ValueMember = "Profile_ID"
        DrpPersonal.SelectedIndex = 0

    End Sub


    Private Sub Tablet_list()

        Dim ObjClsGajet As New ClsGajet_Tbl

        DrpGajet.DataSource = ObjClsGajet.Fun_Gajet_Tbl_Select_ALL()
        DrpGajet.DisplayMember = "Gajet_Title"
        DrpGajet.ValueMember = "Gajet_ID"
        DrpGajet.SelectedIndex = 0

    End Sub

    Private Sub DrpManategh_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        On Error GoTo LoadFailed

        ' Skips the event while the item text is still the raw "System.Data.DataRowView", which
        ' appears when DataSource is bound before DisplayMember is set.
        If DrpManategh.SelectedItem IsNot Nothing AndAlso DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Navahi()
        End If
        Exit Sub

' Clears every list below this one so it cannot keep entries from an earlier region, then shows
' the error.
LoadFailed:
        Dim message As String = Err.Description
        DrpNavahi.DataSource = Nothing
        DrpSherkat.DataSource = Nothing
        DrpPersonal.DataSource = Nothing
        MsgBox(message)

    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error GoTo LoadFailed

        If DrpNavahi.SelectedItem IsNot Nothing AndAlso DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Sherkat()
        End If
        Exit Sub

LoadFailed:
        Dim message As String = Err.Description
        DrpSherkat.DataSource = Nothing
        DrpPersonal.DataSource = Nothing
        MsgBox(message)

    End Sub

    Private Sub DrpSherkat_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) Handles DrpSherkat.SelectedIndexChanged
        On Error GoTo LoadFailed

        If DrpSherkat.SelectedItem IsNot Nothing AndAlso DrpSherkat.SelectedItem.Text <> "System.Data.DataRowView" Then
            Call Get_Personal()
        End If
        Exit Sub

LoadFailed:
        Dim message As String = Err.Description
        DrpPersonal.DataSource = Nothing
        MsgBox(message)


    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click

        ' The label joins the five visible texts with slashes, e.g. "North/Area 2/Co A/Jane
        ' Doe/Tab 1".
        FrmAmaliyateLooleSabt.MojriLoole_Name = DrpManategh.Text & "/" & DrpNavahi.Text & "/" & DrpSherkat.Text & "/" & DrpPersonal.Text & "/" & DrpGajet.Text
        FrmAmaliyateLooleSabt.ProfileLoole_ID = DrpPersonal.SelectedValue
        FrmAmaliyateLooleSabt.GajetLoole_ID = DrpGajet.SelectedValue
        ' OK lets the caller tell a confirmed choice from a dialog closed any other way.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

End Class
