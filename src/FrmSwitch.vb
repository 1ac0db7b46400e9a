''' <summary>
''' Lets the person in FrmBazres.Current_Personal_ID choose a Mantaghe, then a Nahiye, then a
''' Sherkat from three dropdowns, each list filtered by ObjAcl using the choices above it. On load
''' the lists are filled top-down, and changing an upper selection reloads the lists below it. The
''' button fetches the profile for the chosen combination, copies its ids and titles into
''' FrmBazres's shared fields and closes the dialog with OK.
''' </summary>
Public Class FrmSwitch

    Private ObjAcl As New ACL

    Private Sub FrmSwitch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: each loader reads SelectedValue from the lists filled before it, which
        ' each loader sets by selecting the first item.
        Get_Manategh()
        Get_Navahi()
        Get_Sherkat()
    End Sub

    Private Sub Get_Manategh()
        Me.DrpManategh.DataSource = ObjAcl.Get_Current_Manategh(FrmBazres.Current_Personal_ID)
        Me.DrpManategh.DisplayMember = "Mantaghe_Title"
        Me.DrpManategh.ValueMember = "Mantaghe_ID"
        Me.DrpManategh.SelectedIndex = 0
    End Sub

    Private Sub Get_Navahi()
        Me.DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, Me.DrpManategh.SelectedValue)
        Me.DrpNavahi.DisplayMember = "Nahiye_Title"
        Me.DrpNavahi.ValueMember = "Nahiye_ID"
        Me.DrpNavahi.SelectedIndex = 0
    End Sub

    Private Sub Get_Sherkat()
        Me.DrpSherkat.DataSource = ObjAcl.Get_Current_Sherkat(FrmBazres.Current_Personal_ID, Me.DrpManategh.SelectedValue, Me.DrpNavahi.SelectedValue)
        Me.DrpSherkat.DisplayMember = "Sherkat_Title"
        Me.DrpSherkat.ValueMember = "Sherkat_ID"
        Me.DrpSherkat.SelectedIndex = 0
    End Sub

    Private Sub DrpManategh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        ' Any error here, such as an empty list with no SelectedItem, is ignored and the lists
        ' below are left as they are.
        On Error Resume Next
        ' Skips the reload while an item's text is still the row type name, which is what a bound
        ' DataTable row shows before DisplayMember takes effect.
        If Not Me.DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Then
            Get_Navahi()
        End If

    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error Resume Next
        If Not Me.DrpNavahi.SelectedItem.Text = "System.Data.DataRowView" Then
            Get_Sherkat()
        End If
    End Sub

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Dim t1 As New DataTable
        Try
            Dim Prsn_id As Integer = FrmBazres.Current_Personal_ID
            Dim Mnt_id As Integer = Me.DrpManategh.SelectedValue
            Dim Nhy_id As Integer = Me.DrpNavahi.SelectedValue
            Dim Shr_id As Integer = Me.DrpSherkat.SelectedValue
            ' If no row matches, Rows(0) throws, the message is shown and the dialog stays open.
            t1 = ObjAcl.Get_Profile_id_by_filter(Prsn_id, Mnt_id, Nhy_id, Shr_id)
            FrmBazres.Current_Manategh_ID = t1.Rows(0).Item("Mantaghe_ID").ToString()
            FrmBazres.Current_Manategh_title = t1.Rows(0).Item("Mantaghe_Title").ToString()
            FrmBazres.Current_Navahi_ID = t1.Rows(0).Item("Nahiye_ID").ToString()
            FrmBazres.Current_Navahi_title = t1.Rows(0).Item("Nahiye_Title").ToString()
            FrmBazres.Current_Sherkat_ID = t1.Rows(0).Item("Sherkat_ID").ToString()
            FrmBazres.Current_Sherkat_title = t1.Rows(0).Item("Sherkat_Title").ToString()
            FrmBazres.Current_Profile_ID = t1.Rows(0).Item("Profile_ID").ToString()
            ' Setting DialogResult closes the modal form and reports OK to its caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
