''' <summary>
''' Replaces old PM codes with new ones across several database tables, using an old-to-new mapping
''' read from an Excel sheet. The import button asks for a workbook and a sheet name, loads the
''' sheet into the myDT table through OLE DB and binds it to the grid. The update button then walks
''' the grid rows, reads the old and new code from the columns whose titles the user typed, and
''' calls update_PM once per row. myDT is the state shared by the two steps, so the update has rows
''' to work on only after an import. Each call to update_PM commits its statements at once, with no
''' transaction spanning rows or tables.
''' </summary>
Public Class PMUpdate
    Dim myDT As New DataTable
    Public index As Integer = 0
    Public Mojri_Name As String
    Public Profile_ID As Integer
    Public Gajet_ID As Integer

    Private Sub BtnImport_Click(sender As Object, e As EventArgs) Handles BtnImport.Click
        MsgBox(" کد پی ام جدید / کد پی ام قدیم' باید باشد")

        ' Removing row 0 as many times as there were rows empties the grid, since each removal
        ' shifts the next row to position 0.
        For i = 0 To RadGridView1.Rows.Count - 1
            RadGridView1.Rows.Remove(RadGridView1.Rows(0))
        Next

        MsgBox("ابتدا فایل اکسل مورد نظر را به صورت دستی اجرا نمایید")


        Me.Cursor = Cursors.WaitCursor
        Dim result As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()

        ' A cancelled dialog leaves myDT as it was, so the check below rebinds the table from the
        ' previous import, if there was one.
        If result = System.Windows.Forms.DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            ExcelToDataTable()
        Else
            Me.Cursor = Cursors.Default
        End If
        If myDT.Rows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            RadGridView1.DataSource = myDT
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ExcelToDataTable()
        Me.Cursor = Cursors.WaitCursor
        Dim query As String
        Dim myConn As String
        Dim str As String = OpenFileDialog1.FileName
        Dim i As Integer = 0
        Dim c As Char = ""
        For i = str.Length - 1 - 4 To str.Length - 1
            c = CChar(str.Substring(i, 1))
            If CStr(c) = "." Then
                str = str.Remove(i)
                Exit For
            End If

        Next
        For i = str.Length - 1 To 0 Step -1
            c = CChar(str.Substring(i, 1))
            If CStr(c) = "\" Then
                str = str.Substring(i + 1)
                Exit For
            End If
        Next
        ' The Jet provider with Excel 8.0 properties reads an .xls workbook, addressed by its full
        ' path from the dialog.
        myConn = "PROVIDER=MICROSOFT.JET.OLEDB.4.0; EXTENDED PROPERTIES=EXCEL 8.0; DATA SOURCE= " & OpenFileDialog1.FileName & ";"

        Dim sheet As String = InputBox("لطفا نام شیت را وارد کنید", "Excel Sheet", "sheet1")
        ' Brackets are stripped so the name cannot end the bracketed identifier early; entering
        ' sheet1 yields SELECT * FROM[sheet1$], where the dollar sign selects the whole worksheet.
        sheet = sheet.Replace("[", "").Replace("]", "")
        query = "SELECT * FROM[" & sheet & "$]"

        Dim myconObj As New System.Data.OleDb.OleDbConnection(myConn)
        Dim myDataAdapter As New System.Data.OleDb.OleDbDataAdapter(query, myconObj)
        Try
            ' A fresh table is created before Fill, so a failed read, such as an empty or unknown
            ' sheet name, leaves myDT with no rows and the caller does not bind it.
            myDT = New DataTable
            myDataAdapter.TableMappings.Add("Table", "DataTable")
            myDataAdapter.Fill(myDT)

            myconObj.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "خواندن فایل اکسل")
            myconObj.Close()

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        Dim mosh As New Globalization.PersianCalendar()
        Dim ShomarehSabt As String = ""
        Dim PM_Ghadim As String = ""
        Dim PM_Jadid As String = ""
        Dim Tedad As Integer = 0

        Try
            ' The two text boxes hold column titles, not codes; Cells looks the columns up by
            ' those names.
            If TxtJadid.Text = "" Or Txtghadim.Text = "" Then
                MsgBox("وارد نمودن عنوان فیلد   ''کد پی ام قدیم، کد جدید'' الزامی می باشد", MsgBoxStyle.Exclamation, "سطح دسترسی")
                Exit Sub

            Else
                ' Rows are applied in grid order and each update is committed at once, so later
                ' rows see earlier results: with rows A to B and then B to C, records holding A
                ' end up holding C.
                For i = 0 To RadGridView1.Rows.Count - 1
                    Dim uid = Guid.NewGuid

                    ' An empty Excel cell arrives as DBNull, whose ToString is an empty string,
                    ' and such rows are skipped.
                    PM_Ghadim = RadGridView1.Rows(i).Cells(Txtghadim.Text).Value.ToString
                    PM_Jadid = RadGridView1.Rows(i).Cells(TxtJadid.Text).Value.ToString
                    If PM_Ghadim = "" Or PM_Jadid = "" Then Continue For

                    update_PM(PM_Ghadim, PM_Jadid)
                    ' Tedad counts rows handed to update_PM, not records changed, because
                    ' update_PM shows its own SQL errors and returns normally.
                    Tedad += 1
                Next

                MsgBox(Tedad & " تعداد به روزرسانی :  ", MsgBoxStyle.Information, "پی ام")
            End If

        Catch ex As Exception
            ' An unknown column title throws at the Cells lookup and stops the loop, but rows
            ' already processed stay updated in the database.
            MsgBox("بروز مشکل هنگام ثبت اطلاعات، ممکن است عنوان فیلدهای مربوطه را درست وارد نکرده باشید، لطفا بررسی نمایید و دوباره انجام دهید", MsgBoxStyle.Exclamation, "دستور کار")
        End Try

    End Sub

    ''' <summary>
    ''' Renames one code in five places: PM_Code in Vista_Tag_Tbl and Dastour_Tbl, both the start
    ''' and end code columns of JoinPipe_Manhool, and Code_PM in TagNasb. Each statement runs in its
    ''' own Try, so a failure shows a message and the remaining tables are still updated.
    ''' </summary>
    Public Sub update_PM(ByVal PM_Code_Gh As String, ByVal PM_Code_Ja As String)

        Dim mycon1 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim mycommand1 As New SqlClient.SqlCommand
        Dim mydataAdapter As New SqlClient.SqlDataAdapter


        Try
            mycommand1 = New SqlClient.SqlCommand
            mycon1.Open()
            mycommand1.CommandType = CommandType.Text
            mycommand1.Connection = mycon1
            mycommand1.CommandText = "Update Vista_Tag_Tbl set PM_Code=@PM_Code_Ja where PM_Code=@PM_Code_Gh"

            ' With a size of 50, SqlClient sends at most 50 characters of each value, so longer
            ' codes are cut before they are matched or stored.
            mycommand1.Parameters.Add("@PM_Code_Ja", SqlDbType.NVarChar, 50).Value = PM_Code_Ja
            mycommand1.Parameters.Add("@PM_Code_Gh", SqlDbType.NVarChar, 50).Value = PM_Code_Gh


            mycommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing in Finally lets the same connection object be opened again by the next
            ' block.
            If mycon1.State = ConnectionState.Open Then
                mycon1.Close()
            End If
        End Try

        Try
            ' A new command is created for each statement because adding the same parameter names
            ' to a reused command would put duplicate names in its collection.
            mycommand1 = New SqlClient.SqlCommand
            mycon1.Open()
            mycommand1.CommandType = CommandType.Text
            mycommand1.Connection = mycon1
            mycommand1.CommandText = "Update Dastour_Tbl set PM_Code=@PM_Code_Ja where PM_Code=@PM_Code_Gh"

            mycommand1.Parameters.Add("@PM_Code_Ja", SqlDbType.NVarChar, 50).Value = PM_Code_Ja
            mycommand1.Parameters.Add("@PM_Code_Gh", SqlDbType.NVarChar, 50).Value = PM_Code_Gh


            mycommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycon1.State = ConnectionState.Open Then
                mycon1.Close()
            End If
        End Try

        Try
            mycommand1 = New SqlClient.SqlCommand
            mycon1.Open()
            mycommand1.CommandType = CommandType.Text
            mycommand1.Connection = mycon1
            mycommand1.CommandText = "Update JoinPipe_Manhool set PMcode_Ebteda=@PM_Code_Ja where PMcode_Ebteda=@PM_Code_Gh"

            mycommand1.Parameters.Add("@PM_Code_Ja", SqlDbType.NVarChar, 50).Value = PM_Code_Ja
            mycommand1.Parameters.Add("@PM_Code_Gh", SqlDbType.NVarChar, 50).Value = PM_Code_Gh


            mycommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycon1.State = ConnectionState.Open Then
                mycon1.Close()
            End If
        End Try

        Try
            mycommand1 = New SqlClient.SqlCommand
            mycon1.Open()
            mycommand1.CommandType = CommandType.Text
            mycommand1.Connection = mycon1
            mycommand1.CommandText = "Update JoinPipe_Manhool set PMCode_Enteha=@PM_Code_Ja where PMCode_Enteha=@PM_Code_Gh"

            mycommand1.Parameters.Add("@PM_Code_Ja", SqlDbType.NVarChar, 50).Value = PM_Code_Ja
            mycommand1.Parameters.Add("@PM_Code_Gh", SqlDbType.NVarChar, 50).Value = PM_Code_Gh


            mycommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycon1.State = ConnectionState.Open Then
                mycon1.Close()
            End If
        End Try

        Try
            mycommand1 = New SqlClient.SqlCommand
            mycon1.Open()
            mycommand1.CommandType = CommandType.Text
            mycommand1.Connection = mycon1
            ' TagNasb names its column Code_PM rather than PM_Code.
            mycommand1.CommandText = "Update TagNasb set Code_PM=@PM_Code_Ja where Code_PM=@PM_Code_Gh"

            mycommand1.Parameters.Add("@PM_Code_Ja", SqlDbType.NVarChar, 50).Value = PM_Code_Ja
            mycommand1.Parameters.Add("@PM_Code_Gh", SqlDbType.NVarChar, 50).Value = PM_Code_Gh


            mycommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycon1.State = ConnectionState.Open Then
                mycon1.Close()
            End If
        End Try

    End Sub
End Class
