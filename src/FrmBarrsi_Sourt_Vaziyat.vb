' Lets the user pick an activity and see, in one grid, one row per order with that activity's
' per-field values spread into columns, then click an order to list its employee rows in a second
' grid. The load step fills the activity list; the show button and grid clicks drive the queries.
' Every query first asks Create_Fields for the activity's field names, so the dynamic column list
' and the PIVOT list always match. Double-clicking either grid opens the archive detail form for
' the current row.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI.Localization

Public Class FrmBarrsi_Sourt_Vaziyat


    ''' <summary>
    ''' The grid localization provider is set before any grid is bound, so Telerik grid text on this
    ''' form uses PersianRGLP.
    ''' </summary>
    Private Sub FrmBarrsi_Sourt_Vaziyat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Faaliiyat_List()
    End Sub

    ''' <summary>
    ''' Fills DrpFaaliyat with every activity, showing its title and keeping its id as the value;
    ''' any error is only reported in a message box.
    ''' </summary>
    Private Sub Faaliiyat_List()
        Dim Cls As New ClsFaaliyat_Tbl

        Try
            DrpFaaliyat.DataSource = Cls.Fun_Faaliyat_Tbl_Select_ALL
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
            ' Preselects the first activity so BtnShow has a value to send without a manual
            ' choice.
            DrpFaaliyat.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' SelectedValue is an Object, converted implicitly to the Integer parameter.
        show_info_Nazer(DrpFaaliyat.SelectedValue)
    End Sub

    ''' <summary>
    ''' Builds a pivot query over View_Nazer for one activity and binds the result to GridBazrea.
    ''' </summary>
    Private Sub show_info_Nazer(ByVal faaliyat_id As Integer)
        Dim Dt_Result As New DataTable
        Dim Cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim Cmd As New SqlClient.SqlCommand
        Dim Da As New SqlClient.SqlDataAdapter


        Try
            ' Cleared first so an empty or failed query leaves no rows from the previous activity.
            GridBazrea.DataSource = Nothing
            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn

            Dim Fields As String = Create_Fields(faaliyat_id)

            ' The five fixed columns get Persian captions, and Fields appears twice: once as
            ' output columns and once as the PIVOT IN list. For example, with fields [A], [B],
            ' each source row's Value goes under column A or B by its Field, and MIN picks one
            ' value where several share a cell.
            Cmd.CommandText = "SELECT Dastour_ID as 'کد دستور' , Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد اشتراک' ,Tarikhe_Sodour as 'تاریخ' ," & _
                Fields & " FROM (SELECT *          FROM View_Nazer    ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & _
                  Fields & ")           ) as p WHERE Faaliyat_ID=@Faaliyat_ID"

            ' Only the activity id is a parameter; the field names are already bracket-quoted by
            ' Create_Fields.
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = faaliyat_id

            Da.SelectCommand = Cmd
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(Dt_Result)

            ' An empty result leaves the grid empty.
            If Dt_Result.Rows.Count > 0 Then
                GridBazrea.DataSource = Dt_Result

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed here on both the success and the error path.
            If Cn.State = ConnectionState.Open Then
                Cn.Close()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs StoredProcedure13 for the activity and joins the returned Field values into a
    ''' comma-separated list of bracketed identifiers.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim Dt_Result As New DataTable
        Dim Cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim Cmd As New SqlClient.SqlCommand
        Dim Da As New SqlClient.SqlDataAdapter
        Dim s As String
        Try
            Cn.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Cn
            Cmd.CommandText = "StoredProcedure13"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            Da.SelectCommand = Cmd
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(Dt_Result)

            Dim Fields As String
            Dim i As Integer
            ' Example: rows "A" and "B]x" give "[A], [B]]x]". Doubling "]" keeps a name from
            ' closing its bracket early.
            For i = 0 To Dt_Result.Rows.Count - 1
                If Fields = "" Then
                    Fields = "[" & Dt_Result.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                Else
                    Fields = Fields & ", [" & Dt_Result.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                End If
            Next
            s = Fields

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cn.State = ConnectionState.Open Then
                Cn.Close()

            End If
        End Try

        ' s is Nothing when no rows came back or the procedure failed. The caller then gets an
        ' empty column list in its SQL, and that query fails.
        Return s

    End Function

    Private Sub GridBazrea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridBazrea.Click


    End Sub
    ''' <summary>
    ''' Rows.Count is read once, and each pass removes the first row, so the loop empties the grid
    ''' without index shifting.
    ''' </summary>
    Private Sub Clear_grid_karmand()
        For i As Integer = 0 To GridKarmand.Rows.Count - 1
            GridKarmand.Rows.RemoveAt(0)

        Next

    End Sub
    ''' <summary>
    ''' Same pivot as show_info_Nazer but over View_Karmand_2, binding to GridBazrea. faaliyat_id is
    ''' a local never assigned, so it is 0 for both the field list and the filter.
    ''' </summary>
    Private Sub show_info_Karmand(ByVal Dastour_ID As String)
        Dim Dt_Result As New DataTable
        Dim Cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim Cmd As New SqlClient.SqlCommand
        Dim Da As New SqlClient.SqlDataAdapter
        Dim faaliyat_id As Integer


        Try
            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn

            Dim Fields As String = Create_Fields(faaliyat_id)

            Cmd.CommandText = "SELECT Dastour_ID as 'کد دستور' , Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Tarikhe_Sodour as 'تاریخ' ," & _
                Fields & " FROM (SELECT *       FROM  View_Karmand_2    ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & _
                  Fields & ")           ) as p WHERE Faaliyat_ID=@Faaliyat_ID"

            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = faaliyat_id

            Da.SelectCommand = Cmd
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(Dt_Result)

            GridBazrea.DataSource = Dt_Result

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cn.State = ConnectionState.Open Then
                Cn.Close()

            End If
        End Try
    End Sub
    ''' <summary>
    ''' The activity id only chooses the pivot columns. Rows are filtered by the order's GUID, and
    ''' the result goes to GridKarmand.
    ''' </summary>
    Private Sub Karmand(ByVal faaliyat_id As Integer, ByVal dastur_ID As Guid)
        Dim Dt_Result As New DataTable
        Dim Cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim Cmd As New SqlClient.SqlCommand
        Dim Da As New SqlClient.SqlDataAdapter


        Try
            Cn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cn

            Dim Fields As String = Create_Fields(faaliyat_id)

            Cmd.CommandText = "SELECT Dastour_ID as 'کد دستور' , Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Tarikhe_Sodour as 'تاریخ' ," & _
                Fields & " FROM (SELECT *  FROM   View_Karmand_2    ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & _
                  Fields & ") ) as p WHERE Dastour_ID=@Dastour_ID"

            Cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = dastur_ID

            Da.SelectCommand = Cmd
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(Dt_Result)

            GridKarmand.DataSource = Dt_Result

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            If Cn.State = ConnectionState.Open Then
                Cn.Close()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Cells 3 and 1 are PM_Code and Archive_id by their position in the SELECT list. The form's
    ''' default instance is shown modally, then disposed.
    ''' </summary>
    Private Sub GridKarmand_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridKarmand.DoubleClick
        FrmShow_Selected_Archive_Info_bazres.PM_Code = GridKarmand.CurrentRow.Cells.Item(3).Value.ToString
        FrmShow_Selected_Archive_Info_bazres.Archive_ID = GridKarmand.CurrentRow.Cells.Item(1).Value.ToString
        FrmShow_Selected_Archive_Info_bazres.ShowDialog()
        FrmShow_Selected_Archive_Info_bazres.Dispose()
    End Sub

 
    ''' <summary>
    ''' Cell 0 of the clicked row is Dastour_ID, which is converted to the Guid parameter.
    ''' GridKarmand is emptied before the new rows are loaded.
    ''' </summary>
    Private Sub GridBazrea_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridBazrea.CellClick
        Call Clear_grid_karmand()
        Call Karmand(DrpFaaliyat.SelectedValue, GridBazrea.CurrentRow.Cells.Item(0).Value)
    End Sub

    Private Sub GridBazrea_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridBazrea.DoubleClick
        FrmShow_Selected_Archive_Info_bazres.PM_Code = GridBazrea.CurrentRow.Cells.Item(3).Value.ToString
        FrmShow_Selected_Archive_Info_bazres.Archive_ID = GridBazrea.CurrentRow.Cells.Item(1).Value.ToString
        FrmShow_Selected_Archive_Info_bazres.ShowDialog()
        FrmShow_Selected_Archive_Info_bazres.Dispose()
    End Sub
End Class
