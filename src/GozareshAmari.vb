' Builds a per-district statistical report for one fixed activity and charts any column the user
' picks from it. On load, show_info asks Create_Fields and Create_Fields1 for two SQL fragments
' built from the same field list of the activity. It splices them into a PIVOT query scoped by the
' current selection on FrmBazres and binds the result to RadGridView2. Clicking any column after
' the third redraws Chart1, Chart2 and Chart3 from the grid's rows, with CellNumber turning empty
' cells into zero. Each data method opens and closes its own connection.
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Public Class GozareshAmari


    ''' <summary>
    ''' Returns the SELECT-list part of the report: one summed, int-cast column per field of the
    ''' activity whose Field_Type is at most 1, each aliased to the field's own name.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim dt As New DataTable
        Dim myconnection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim myCommand As New SqlCommand
        Dim da As New SqlDataAdapter
        Try
            myconnection.Open()
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Connection = myconnection
            myCommand.CommandText = "StoredProcedure13"

            myCommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            da.SelectCommand = myCommand
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)
            Dim q As String
            For i As Integer = 0 To dt.Rows.Count - 1

                ' Create_Fields1 applies the same filter, so every summed column here names a
                ' column that the PIVOT in show_info actually produces.
                If dt.Rows(i).Item("Field_Type") <= 1 Then

                    If q = "" Then
                        ' Closing brackets in the name are doubled so it stays a single bracketed
                        ' identifier, and quotes are doubled inside the alias literal. For fields
                        ' A and B the result is "sum(cast([A] as int)) as 'A', sum(cast([B] as
                        ' int)) as 'B'".
                        q = "sum(cast([" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "] as int)) as '" & dt.Rows(i).Item("Field").ToString.Replace("'", "''") & "'"
                    Else ' اگر مقدار آن رشته نبود یعنی مقداری را در بر داشت
                        q = q & ", sum(cast([" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "] as int)) as '" & dt.Rows(i).Item("Field").ToString.Replace("'", "''") & "'"
                    End If

                End If
            Next
            ' If no row passes the filter, q is still Nothing, and VB compares Nothing equal to
            ' "", so the checks in show_info treat it as empty. After an exception the message is
            ' shown and the function also ends with Nothing.
            Return q

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If myconnection.State = ConnectionState.Open Then myconnection.Close()
        End Try

    End Function
    Private Sub GozareshAmari_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        show_info()

    End Sub
    ''' <summary>
    ''' Returns the column list for the PIVOT's IN clause: the same filtered fields as
    ''' Create_Fields, bracketed and comma-separated, without sums or aliases.
    ''' </summary>
    Private Function Create_Fields1(ByVal Faaliyat_id As Integer) As String

        Dim dt As New DataTable
        Dim myconnection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim myCommand As New SqlCommand
        Dim da As New SqlDataAdapter
        Try
            myconnection.Open()
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.Connection = myconnection
            myCommand.CommandText = "StoredProcedure13"

            myCommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            da.SelectCommand = myCommand
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)

            Dim q As String
            For i As Integer = 0 To dt.Rows.Count - 1


                If dt.Rows(i).Item("Field_Type") <= 1 Then

                    If q = "" Then 'اولین فیلد مقداری
                        ' For fields A and B the finished list is "[A], [B]".
                        q = "[" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"

                    Else ' اگر مقدار آن رشته نبود یعنی مقداری را در بر داشت
                        q = q & ", [" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                    End If

                End If

            Next

            Return q


        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If myconnection.State = ConnectionState.Open Then myconnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds and runs the report query, then binds it to RadGridView2, which gives columns 0 and 1
    ''' as the two titles, column 2 as the PM_Code count, and then one summed column per field.
    ''' </summary>
    Private Sub show_info()
        Dim dt As New DataTable
        Dim myconnection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim myCommand As New SqlCommand
        Dim da As SqlDataAdapter
        Try

            ' The activity is fixed here, so both field lists are always built for activity 38.
            Dim Faaliyat_ID As Integer = 38
            myconnection.Open()
            myCommand.CommandType = CommandType.Text
            myCommand.Connection = myconnection
            ' Timeout in seconds for the pivot query, which can run long over the whole view.
            myCommand.CommandTimeout = 300
            Dim s As String = Create_Fields(Faaliyat_ID)
            Dim s1 As String = Create_Fields1(Faaliyat_ID)
            ' Without both fragments the SQL would be malformed, so the report is skipped; Finally
            ' still closes the connection opened above.
            If s = "" OrElse s1 = "" Then Exit Sub
            ' Chooses the scope. If the area ID is not 120, the query filters by area when the
            ' district title is "ALL Area" and by the single district otherwise. If it is 120, no
            ' filter is applied.
            If CInt(FrmBazres.Current_Manategh_ID) <> 120 Then
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    ' The inner query turns each Field/Value pair into its own column with
                    ' MIN(Value). PIVOT groups by every other column of sq, so each pivoted row is
                    ' one record. The outer query then counts and sums those records per area and
                    ' district.
                    myCommand.CommandText = "SELECT  Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',count(PM_Code) as 'تعداد بازدید'," & s & " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title, dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh  WHERE   View_AkharinVaziyatPeymayesh.Manategh_ID = @Mantaghe_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & s1 & ")           ) as p   group by Mantaghe_Title,Nahiye_Title"
                    myCommand.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    myCommand.CommandText = "SELECT Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',count(PM_Code) as 'تعداد بازدید'," & s & " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title ,dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh  WHERE   View_AkharinVaziyatPeymayesh.Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & s1 & ")           ) as p   group by Mantaghe_Title,Nahiye_Title"
                    ' Only the parameter named in the chosen command text is added, so each branch
                    ' supplies exactly what its SQL needs.
                    myCommand.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID

                End If
            Else

                ' The same query with no WHERE clause, covering every area and district in the
                ' view.
                myCommand.CommandText = "SELECT Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',count(PM_Code) as 'تعداد بازدید'," & s & " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title ,dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh    ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & s1 & ")           ) as p   group by Mantaghe_Title,Nahiye_Title"
            End If
            ' The connection is already open, so Fill leaves it open and the Finally block closes
            ' it.
            da = New SqlDataAdapter(myCommand)
            da.Fill(dt)
            ' With no rows the grid is bound to the empty result and shows none.
            RadGridView2.DataSource = dt

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If myconnection.State = ConnectionState.Open Then myconnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Redraws all three charts for the clicked column of the report grid.
    ''' </summary>
    Private Sub RadGridView2_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick
        ' Columns 0–2 hold the titles and the count, so only field columns are charted.
        If e.ColumnIndex > 2 Then
            If Chart1.ChartAreas.Count > 0 Then
                ' Replacing the chart area discards any axis settings left from the previous
                ' column.
                Chart1.ChartAreas.RemoveAt(0)
                Chart1.ChartAreas.Add("ChartArea")
            End If
            Chart1.Series.Dispose()
            Chart1.Series.Clear()
            ' Chart1 has one series named after the clicked column, with one point per grid row.
            Chart1.Series.Add(RadGridView2.Columns(e.ColumnIndex).Name)


            With Chart1.Series(0)

                .Font = New System.Drawing.Font("tahoma", 8, FontStyle.Italic)
                .Color = Color.Blue
                .BackSecondaryColor = Color.Purple
                .IsValueShownAsLabel = True
                .LabelBackColor = Color.Transparent
                .LabelForeColor = Color.Purple


            End With
            For i = 0 To RadGridView2.Rows.Count - 1

                ' Each point is the field's sum as a percentage of that row's visit count; a sum
                ' of 15 over a count of 60 gives 25. The axis label on the next line is
                ' "area/district".
                Chart1.Series(0).Points.Add(Math.Round((CellNumber(RadGridView2.Rows(i).Cells(e.ColumnIndex).Value) * 100) / RadGridView2.Rows(i).Cells(2).Value, 2))
                Chart1.Series(0).Points(i).AxisLabel = RadGridView2.Rows(i).Cells(0).Value & "/" & RadGridView2.Rows(i).Cells(1).Value

            Next

            Chart1.Refresh()


            If Chart2.ChartAreas.Count > 0 Then
                Chart2.ChartAreas.RemoveAt(0)
                Chart2.ChartAreas.Add("ChartArea")
            End If
            Chart2.Series.Dispose()
            Chart2.Series.Clear()
            ' jam is the visit count over all rows, the denominator for Chart2 and Chart3.
            Dim jam As Double = 0
            For i = 0 To RadGridView2.Rows.Count - 1
                jam = jam + RadGridView2.Rows(i).Cells(2).Value
            Next
            For i = 0 To RadGridView2.Rows.Count - 1
                ' Each row gets its own series, named "area/district". Since the collection was
                ' just cleared, Series(i) is the series added for row i.
                Chart2.Series.Add(RadGridView2.Rows(i).Cells(0).Value & "/" & RadGridView2.Rows(i).Cells(1).Value)

                With Chart2.Series(i)

                    .Font = New System.Drawing.Font("tahoma", 8, FontStyle.Italic)
                    .BackSecondaryColor = Color.Purple
                    .IsValueShownAsLabel = True
                    .LabelBackColor = Color.Transparent
                    .LabelForeColor = Color.Purple
                End With

                ' The row's sum as a percentage of all visits, to three decimals; a sum of 15
                ' against a total of 300 gives 5.
                Chart2.Series(i).Points.Add(Math.Round((CellNumber(RadGridView2.Rows(i).Cells(e.ColumnIndex).Value) * 100) / jam, 3))

            Next

            If Chart3.ChartAreas.Count > 0 Then
                Chart3.ChartAreas.RemoveAt(0)
                Chart3.ChartAreas.Add("ChartArea")
            End If
            Chart3.Series.Dispose()
            Chart3.Series.Clear()
            Chart3.Series.Add(RadGridView2.Columns(e.ColumnIndex).Name)


            With Chart3.Series(0)
                .Font = New System.Drawing.Font("tahoma", 8, FontStyle.Italic)
                .Color = Color.Blue
                .BackSecondaryColor = Color.Purple

                .IsValueShownAsLabel = True
                .LabelBackColor = Color.Transparent
                .LabelForeColor = Color.Purple
                ' The pie shows the same shares as Chart2, each row as one slice.
                .ChartType = DataVisualization.Charting.SeriesChartType.Pie

            End With
            For i = 0 To RadGridView2.Rows.Count - 1

                Chart3.Series(0).Points.Add(Math.Round((CellNumber(RadGridView2.Rows(i).Cells(e.ColumnIndex).Value) * 100) / jam, 3))
                Chart3.Series(0).Points(i).AxisLabel = RadGridView2.Rows(i).Cells(0).Value & "/" & RadGridView2.Rows(i).Cells(1).Value

            Next

            Chart1.Refresh()
            Chart2.Refresh()


        End If
    End Sub

    ''' <summary>
    ''' Converts a grid cell to a number; SUM returns NULL when every value in a group is NULL, and
    ''' such cells count as 0.
    ''' </summary>
    Private Function CellNumber(ByVal v As Object) As Double
        If IsDBNull(v) Then Return 0
        Return CDbl(v)
    End Function

End Class
