''' <summary>
''' Builds a form of checkboxes for the fields of one activity, split into sections 2 and 3, and
''' records each box's state in Field_Value_Tbl under an Archive_ID created for this form instance.
''' On load, show_fields reads each section's fields through StoredProcedure6, design lays out the
''' checkboxes, and the field IDs are collected into DT_FOR_TRANSACT. Insert_First_Value then
''' inserts a row with value 0 for every collected field in one transaction, and show_values shows
''' this archive's rows in the grid. Clicking a box updates its row and refreshes the grid. The
''' updates only find rows if the initial insert ran first.
''' </summary>
Public Class Radformtest
    ''' <summary>
    ''' Keys every row this form writes and reads; a new value is made on each load.
    ''' </summary>
    Dim Archive_ID As Guid
    Dim Cel_Count As Integer = 1
    ''' <summary>
    ''' Collects field IDs from both show_fields calls for the initial insert; its column is
    ''' untyped, so the IDs are converted back to numbers with Val when inserted.
    ''' </summary>
    Dim DT_FOR_TRANSACT As New DataTable
    Private Sub Radformtest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Archive_ID = Guid.NewGuid
        DT_FOR_TRANSACT.Columns.Add("Faaliyat_Fields_ID")
        show_fields("سم پاشی", 2)
        show_fields("سم پاشی", 3)
        ' Must run after show_fields, because design sets Group1's height from the number of its
        ' checkboxes.
        Me.Group2.Top = Me.Group1.Height + 20
        ' Depends on show_fields having filled DT_FOR_TRANSACT; with no fields collected, nothing
        ' is inserted and later clicks update no rows.
        Insert_First_Value()
        show_values()
    End Sub
    Sub show_fields(ByVal Faaliyate_Title As String, ByVal Bakhsh As Integer)
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Dta As New SqlClient.SqlDataAdapter
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Conn
            Cmd.CommandText = "StoredProcedure6"
            Cmd.Parameters.Add("@Faaliyate_Title", SqlDbType.NVarChar, 50).Value = Faaliyate_Title
            Cmd.Parameters.Add("@Bakhsh", SqlDbType.Int).Value = Bakhsh
            Dta.SelectCommand = Cmd
            Dta.SelectCommand.ExecuteNonQuery()
            Dta.Fill(DT)
            design(DT, Bakhsh)
            For i = 0 To DT.Rows.Count - 1
                DT_FOR_TRANSACT.Rows.Add(DT.Rows(i).Item("Faaliyat_Fields_ID"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    Sub design(ByVal DT As DataTable, ByVal Bakhsh As Integer)
        Try
            ' Boxes fill rows right to left, 200 pixels apart at x 450, 250 and 50; after the box
            ' at 50, Left wraps to 450 and top moves down 40, giving three boxes per row.
            Dim Left As Integer = 450
            Dim top As Integer = 50
            For i = 0 To DT.Rows.Count - 1
                Dim chk As New CheckBox
                ' The field ID is kept in the control's name so Chk_Click can recover it with Val.
                chk.Name = DT.Rows(i).Item("Faaliyat_Fields_ID").ToString
                chk.Text = DT.Rows(i).Item("Field").ToString
                chk.Location = New System.Drawing.Point(Left, top)
                chk.RightToLeft = Windows.Forms.RightToLeft.Yes
                chk.Size = New System.Drawing.Size(150, 30)
                If Bakhsh = 2 Then
                    Me.Group1.Controls.Add(chk)
                Else
                    Me.Group2.Controls.Add(chk)
                End If
                If Left < 200 Then
                    Left = 450
                    top = top + 40
                Else
                    Left = Left - 200
                End If
                AddHandler chk.Click, AddressOf Me.Chk_Click
            Next
            ' Example: four fields end with top 90, so the group height becomes 140; no fields
            ' leave top at 50 and the height at 100.
            If Bakhsh = 2 Then
                Me.Group1.Height = top + 50
            Else
                Me.Group2.Height = top + 50

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Chk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim chk As CheckBox = sender
        Dim Values As Boolean = True
        Try
            ' A CheckBox with AutoCheck toggles Checked before raising Click, so this reads the
            ' new state.
            If chk.Checked = True Then
                Values = True
            Else
                Values = False
            End If
            Update_Values(Val(chk.Name), Values)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub Update_Values(ByVal Faaliyat_Fields_ID As String, ByVal Values As Boolean)
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            ' Matches only the row inserted for this field under the current Archive_ID; if the
            ' initial insert failed, no row changes and no error is raised.
            Cmd.CommandText = "Update Field_Value_Tbl set Value=@Value where Faaliyat_Fields_ID=@Faaliyat_Fields_ID and Archive_ID=@Archive_ID"
            Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID
            Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            Cmd.Parameters.Add("@Value", SqlDbType.Bit).Value = Values
            Cmd.ExecuteNonQuery()
            ' The grid is reloaded after each successful update so it shows the stored value.
            show_values()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    Private Sub show_values()
        Dim DT As New DataTable
        Dim Conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Dta As New SqlClient.SqlDataAdapter
        Try
            Conn.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Conn
            Cmd.CommandText = "StoredProcedure8"
            Cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
            Dta.SelectCommand = Cmd
            Dta.SelectCommand.ExecuteNonQuery()
            Dta.Fill(DT)
            ' The grid gets a fresh table on each call, replacing the previous data.
            RadGridView1.DataSource = DT
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    Private Sub Insert_First_Value()
        Using cn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            ' All initial rows are committed together or not at all.
            Dim tra As SqlClient.SqlTransaction = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = tra
            Try
                cmd.CommandType = CommandType.Text
                For i = 0 To DT_FOR_TRANSACT.Rows.Count - 1
                    ' Parameters are cleared on each pass so the same names are not added twice to
                    ' the reused command.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into Field_Value_Tbl (Faaliyat_Fields_ID,Archive_ID,Value) values (@Faaliyat_Fields_ID,@Archive_ID,@Value) "
                    cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Val(DT_FOR_TRANSACT.Rows(i).Item("Faaliyat_Fields_ID").ToString)
                    cmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID
                    ' Every field starts as 0, matching the new checkboxes, which start unchecked.
                    cmd.Parameters.Add("@Value", SqlDbType.Bit).Value = 0
                    cmd.ExecuteNonQuery()
                Next
                tra.Commit()
            Catch ex As Exception
                Try
                    ' After a failed insert the transaction is rolled back; the same message is
                    ' shown whether or not the rollback succeeds, and the form stays open without
                    ' initial rows.
                    tra.Rollback()
                Catch ex2 As Exception
                    MsgBox("بروز مشکل هنگام ثبت اولیه", MsgBoxStyle.Critical, "فیلد ها")
                    Return
                End Try
                MsgBox("بروز مشکل هنگام ثبت اولیه", MsgBoxStyle.Critical, "فیلد ها")
            End Try
        End Using
    End Sub
End Class
