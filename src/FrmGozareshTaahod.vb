' Shows a grid of rows from ClsBoodje and, when a row is clicked, fills three text boxes with
' counts read from the database for that row. Loading the form sets the Persian grid localization
' provider and then binds the grid. The click handler reads Nahiye_ID, Mantaghe_ID, Faaliyat_ID,
' TarikhS and TarikhE from the current row and runs three COUNT queries through one shared
' connection, command and adapter. Each query opens the connection, fills its own DataTable and
' closes the connection before the next one starts, so the three steps must stay in sequence.
Imports System.Data.SqlClient
Public Class FrmGozareshTaahod

    Dim ObjClsBoodje_Tbl As New ClsBoodje
    Dim This_Boodje_id As Integer = -1


    Private Sub FrmGozareshTaahod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the grid is bound so the grid's built-in texts come from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

        boodje_Tbl_Select_ALL()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub boodje_Tbl_Select_ALL()
        Try
            GridViewBoodje_Tbl.DataSource = ObjClsBoodje_Tbl.Fun_viewboodje_Tbl_Select_ALL()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub GridViewBoodje_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewBoodje_Tbl.Click

        ' Clicking with no current row, for example on an empty grid, does nothing, which keeps
        ' the CurrentRow.Cells reads below from failing.
        If GridViewBoodje_Tbl.CurrentRow Is Nothing Then Exit Sub

        ' The three queries reuse this one connection, command and adapter; only the CommandText
        ' and parameters change between them.
        Dim Con_sqlconnection As New SqlConnection(ClsConnectionString.MyConnection())
        Dim Command_sqlcommand As New SqlCommand
        Dim Ad_sqlCommand As New SqlClient.SqlDataAdapter
        Dim Dt_DataTable As New DataTable
        Dim Dt_DataTable2 As New DataTable
        Dim Dt_DataTable3 As New DataTable

        Try
            Con_sqlconnection.Open()
            Command_sqlcommand.CommandType = CommandType.Text
            Command_sqlcommand.Connection = Con_sqlconnection
            ' Counts Dastour_ID rows in View_Dastour_Tbl for the row's three IDs whose
            ' Tarikhe_Sodour lies between TarikhS and TarikhE, with both ends included.
            Command_sqlcommand.CommandText = "SELECT count(Dastour_ID) FROM View_Dastour_Tbl where Navahi_ID = @Nahiye_ID and Manategh_ID= @Mantaghe_ID and Faaliyat_ID = @Faaliyat_ID and Tarikhe_Sodour >=@TarikhS and Tarikhe_Sodour <=@TarikhE"
            Command_sqlcommand.Parameters.Clear()
            ' Every cell value is converted with ToString, so each parameter is sent as a string,
            ' including the two range bounds.
            Command_sqlcommand.Parameters.AddWithValue("@Nahiye_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Nahiye_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Mantaghe_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Mantaghe_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Faaliyat_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Faaliyat_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhS", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhS").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhE", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhE").Value.ToString)
            Ad_sqlCommand.SelectCommand = Command_sqlcommand
            Ad_sqlCommand.SelectCommand.ExecuteNonQuery()
            Ad_sqlCommand.Fill(Dt_DataTable)
            If Con_sqlconnection.State = ConnectionState.Open Then
                Con_sqlconnection.Close()
            End If
        Catch ex As Exception
            Con_sqlconnection.Close()
            ' On failure the connection is closed and the exception is rethrown, so the text boxes
            ' keep their earlier values and the later queries do not run.
            Throw
        End Try

        ' An aggregate COUNT with no GROUP BY returns exactly one row, so Rows(0)(0) exists even
        ' when nothing matches, and the box then shows 0.
        TxtDastour.Text = Dt_DataTable.Rows(0)(0).ToString
        Dt_DataTable.Dispose()

        '--------------------------------------------------------------------------------------------------

        Try
            ' The previous step closed the connection, so it has to be reopened here.
            Con_sqlconnection.Open()
            Command_sqlcommand.CommandType = CommandType.Text
            Command_sqlcommand.Connection = Con_sqlconnection
            ' Uses the same filter on View_Tedad, but ranges over Tarikhe_Ejra_Start and keeps
            ' only Mane_Darad = 0. For example, if 7 matching rows have Mane_Darad 0 and 2 have 1,
            ' txtKarshode shows 7 and txtmane shows 2.
            Command_sqlcommand.CommandText = "SELECT count(Archive_ID) FROM View_Tedad where Navahi_ID = @Nahiye_ID and Manategh_ID= @Mantaghe_ID and Mane_Darad = 0 and Faaliyat_ID = @Faaliyat_ID and Tarikhe_Ejra_Start >=@TarikhS and Tarikhe_Ejra_Start <=@TarikhE"
            ' Clearing is needed because the shared command still holds the five parameters from
            ' the previous query; without it the names would be added twice.
            Command_sqlcommand.Parameters.Clear()
            Command_sqlcommand.Parameters.AddWithValue("@Nahiye_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Nahiye_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Mantaghe_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Mantaghe_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Faaliyat_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Faaliyat_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhS", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhS").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhE", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhE").Value.ToString)
            Ad_sqlCommand.SelectCommand = Command_sqlcommand
            Ad_sqlCommand.SelectCommand.ExecuteNonQuery()
            Ad_sqlCommand.Fill(Dt_DataTable2)
            If Con_sqlconnection.State = ConnectionState.Open Then
                Con_sqlconnection.Close()
            End If
        Catch ex As Exception
            Con_sqlconnection.Close()
            Throw
        End Try

        txtKarshode.Text = Dt_DataTable2.Rows(0)(0).ToString
        Dt_DataTable2.Dispose()

        '-----------------------------------------------------------------------------------------------

        Try
            Con_sqlconnection.Open()
            Command_sqlcommand.CommandType = CommandType.Text
            Command_sqlcommand.Connection = Con_sqlconnection
            ' Identical to the previous query except for Mane_Darad = 1, so rows whose flag is
            ' neither 0 nor 1 appear in neither count.
            Command_sqlcommand.CommandText = "SELECT count(Archive_ID) FROM View_Tedad where Navahi_ID = @Nahiye_ID and Manategh_ID= @Mantaghe_ID and Mane_Darad = 1 and Faaliyat_ID = @Faaliyat_ID and Tarikhe_Ejra_Start >=@TarikhS and Tarikhe_Ejra_Start <=@TarikhE"
            Command_sqlcommand.Parameters.Clear()
            Command_sqlcommand.Parameters.AddWithValue("@Nahiye_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Nahiye_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Mantaghe_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Mantaghe_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@Faaliyat_ID", GridViewBoodje_Tbl.CurrentRow.Cells("Faaliyat_ID").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhS", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhS").Value.ToString)
            Command_sqlcommand.Parameters.AddWithValue("@TarikhE", GridViewBoodje_Tbl.CurrentRow.Cells("TarikhE").Value.ToString)
            Ad_sqlCommand.SelectCommand = Command_sqlcommand
            Ad_sqlCommand.SelectCommand.ExecuteNonQuery()
            Ad_sqlCommand.Fill(Dt_DataTable3)
            If Con_sqlconnection.State = ConnectionState.Open Then
                Con_sqlconnection.Close()
            End If
        Catch ex As Exception
            Con_sqlconnection.Close()
            Throw
        End Try

        ' The third count goes to txtmane; the three results come from separate queries, not one
        ' combined read.
        txtmane.Text = Dt_DataTable3.Rows(0)(0).ToString

    End Sub


End Class
