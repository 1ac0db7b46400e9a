''' <summary>
''' A dialog that fills a chain of dropdowns (DrpManategh, DrpNavahi, DrpSherkat, DrpPersonal) plus
''' DrpGajet, and on confirm writes a slash-joined label and the chosen profile and gajet IDs into
''' shared fields of FrmMostanadatelooleExcel before closing with OK. The load order matters because
''' each list queries with the selected values of the lists before it. Changing one dropdown reloads
''' the next one in the chain.
''' </summary>
Public Class FrmEntekhabeMojriExcelLoole
    Dim ObjAcl As New ACL()
    Dim Profile_ID As Integer = 1
    Dim Gajet_ID As Integer = 1
    Public Dastor_type As Enum_dastor_type = Enum_dastor_type.روزانه
#Region "Form.............................................................."


    Private Sub FrmEntekhabeMojriExcelLoole_Load(sender As Object, e As EventArgs) Handles Me.Load

        Get_Manategh()
        Get_Navahi()
        Get_Sherkat()
        Get_Personal()
        Tablet_list()
    End Sub

    Private Sub Get_Manategh()

        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh()
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"
        ' Preselects the region held by FrmBazres, so every later list starts from that region.
        Dim Manategh_ID As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = Manategh_ID
    End Sub

    Private Sub Get_Navahi()
        ' This uses DrpManategh.SelectedValue, so it must run after Get_Manategh.
        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"
        ' Selecting row 0 gives Get_Personal a value to filter on.
        DrpNavahi.SelectedIndex = 0
    End Sub

    Private Sub Get_Sherkat()
        Dim ObjSherkat As New ClsSherkat_Tbl()
        DrpSherkat.DataSource = ObjSherkat.Fun_Sherkat_Tbl_Select_ALL
        DrpSherkat.DisplayMember = "Sherkat_Title"
        DrpSherkat.ValueMember = "Sherkat_ID"
        DrpSherkat.SelectedIndex = 0
    End Sub


    Private Sub Get_Personal()

        ' Filters on all three earlier selections, so it must run after Get_Navahi and
        ' Get_Sherkat.
        DrpPersonal.DataSource = ObjAcl.Get_Personal_list(DrpManategh.SelectedValue, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
        DrpPersonal.DisplayMember = "FnameLname"
        DrpPersonal.ValueMember = "Profile_ID"
        DrpPersonal.SelectedIndex = 0

    End Sub


    Private Sub Tablet_list()
        Dim Obj_Clsgajet As New ClsGajet_Tbl()
        DrpGajet.DataSource = Obj_Clsgajet.Fun_Gajet_Tbl_Select_ALL
        DrpGajet.DisplayMember = "Gajet_Title"
        DrpGajet.ValueMember = "Gajet_ID"
        DrpGajet.SelectedIndex = 0
    End Sub


    Private Sub DrpManategh_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        ' Errors are ignored, for example when SelectedItem is Nothing during rebinding.
        On Error Resume Next
        ' A bound row shows as its type name until DisplayMember is set, so the reload is skipped
        ' in that state.
        If DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            Get_Navahi()
        End If
    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error Resume Next
        If DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then
            ' Reloading companies raises DrpSherkat's change event, which in turn reloads the
            ' personnel list.
            Get_Sherkat()
        End If

    End Sub

    Private Sub DrpSherkat_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpSherkat.SelectedIndexChanged
        On Error Resume Next
        If DrpSherkat.SelectedItem.Text <> "System.Data.DataRowView" Then
            Get_Personal()
        End If
    End Sub


    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click

        ' With the texts A, B, C, D and E, the label becomes "A/B/C/D/E".
        FrmMostanadatelooleExcel.MojriLoole_Name = DrpManategh.Text + "/" + DrpNavahi.Text + "/" + DrpSherkat.Text + "/" + DrpPersonal.Text + "/" + DrpGajet.Text
        FrmMostanadatelooleExcel.ProfileLoole_ID = DrpPersonal.SelectedValue
        FrmMostanadatelooleExcel.GajetLoole_ID = DrpGajet.SelectedValue
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub
#End Region


#Region "Enam.........................................................."
    ''' <summary>
    ''' Backed by Short with the values 1 and 2; Dastor_type defaults to روزانه.
    ''' </summary>
    Public Enum Enum_dastor_type As Short
        روزانه = 1
        کلی = 2
    End Enum

#End Region

End Class
