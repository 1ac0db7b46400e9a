' A form that records pipe operations in the database and attaches document files to them. On load
' it fills the operation-type list and puts today's Persian date in the date box. Choosing an
' operator enables the save button. On save, each row of the pipe grid is inserted through a
' stored procedure under a new Guid. Then every row of the document grid is copied into a settings
' folder under a fresh Guid file name and inserted, linked to that pipe record. The two insert
' methods report failure to the save loop through the shared Insert_Failed flag, which the loop
' resets before each call.
Imports System.Data.SqlClient
Imports System.Globalization

Public Class FrmAmaliyateLooleSabt

    ''' <summary>
    ''' Read into the text box after the operator dialog returns OK.
    ''' </summary>
    Public MojriLoole_Name As String = ""
    Public ProfileLoole_ID As Integer = -1
    Public GajetLoole_ID As Integer = -1

    Private objPersian As New PersianCalendar()
    Dim Today_Date As String
    ''' <summary>
    ''' Set to True only by the Catch blocks of the two insert methods.
    ''' </summary>
    Private Insert_Failed As Boolean = False

    Private Sub BtnEntekhabeKarmand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntekhabeKarmand.Click

        ' Dastor_type is set before ShowDialog so the dialog already has it when it opens.
        FrmEntekhabMojriloole.Dastor_type = FrmEntekhabMojriloole.Enum_dastor_type.روزانه
        If FrmEntekhabMojriloole.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RadTextBox1.Text = MojriLoole_Name
            ' Saving stays disabled until an operator has been confirmed.
            BtnAmaliyateLooleSabt.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds year/month/day from the Persian calendar, zero-padding month and day to two digits.
    ''' For example, month 7 becomes "07" and day 15 stays "15". If an exception occurs, the message
    ''' is shown and Nothing is returned.
    ''' </summary>
    Public Function Create_Date() As String
        Dim MYDateSh As String
        Dim MYMonthSh As String
        Dim MyMonth As String
        Dim MYDaySh As String
        Dim Myday As String
        Try

            MYDateSh = objPersian.GetYear(Now.Date)
            MyMonth = objPersian.GetMonth(Now.Date)
            ' The Integer from GetMonth is converted to String on assignment, so Length counts its
            ' digits.
            If MyMonth.ToString.Length < 2 Then
                MYMonthSh = "0" & MyMonth
            Else
                MYMonthSh = MyMonth
            End If

            MYDaySh = objPersian.GetDayOfMonth(Now.Date)
            If MYDaySh.ToString.Length < 2 Then
                Myday = "0" & MYDaySh
            Else
                Myday = MYDaySh
            End If

            Create_Date = MYDateSh & "/" & MYMonthSh & "/" & Myday
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Create_Date
    End Function

    Private Sub BtnAmaliyateLoole_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmaliyateLoole_TblInsert.Click
        FrmEntekhabeLoole.ShowDialog()

        ' Disposing the default instance means the next access creates a fresh form.
        FrmEntekhabeLoole.Dispose()
    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        ' Guards against a grid with no current row.
        If GridViewAmaliyateLoole_Tbl.CurrentRow Is Nothing Then Exit Sub
        GridViewAmaliyateLoole_Tbl.CurrentRow.Delete()

    End Sub

    Private Sub FrmAmaliyateLooleSabt_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Today_Date = Create_Date()
        TxtAmaliyateLoole_Date.Text = Today_Date

        Show_AmaliyateLoole_List()
    End Sub

    Private Sub Show_AmaliyateLoole_List()
        Dim objClsAmaliyateLoole As New ClsAmaliyateLoole_Tbl
        Dim DtAmaliyateLoole As New DataTable
        Try
            ' SelectedValue later yields AmaliyatLoole_ID, while the user sees
            ' AmaliyatLoole_Title.
            DrpAmaliyateLoole.DataSource = objClsAmaliyateLoole.Fun_AmaliyatLoole_Tbl_Select_ALL()
            DrpAmaliyateLoole.DisplayMember = "AmaliyatLoole_Title"
            DrpAmaliyateLoole.ValueMember = "AmaliyatLoole_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub

    Private Sub BtnAmaliyateLooleSabt_Click(sender As System.Object, e As System.EventArgs) Handles BtnAmaliyateLooleSabt.Click

        Dim SAbtLoole_ID As Guid
        Dim Loole_ID As Double
        Dim PM_Ebteda As String
        Dim PM_Enteha As String
        Dim Tarikh As String
        Dim AmaliyatLoole_ID As Integer
        Dim Tozihat As String
        Dim L_ID As String

        ' Both checks stop the save before any database or file work begins.
        If TxtAmaliyateLoole_Date.Text = "" Then
            MsgBox("تاریخ وارد نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        If DrpAmaliyateLoole.Text = "" Then
            MsgBox("نوع عملیات انتخاب نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If

        Tarikh = TxtAmaliyateLoole_Date.Text
        ' Relies on ValueMember set in Show_AmaliyateLoole_List.
        AmaliyatLoole_ID = DrpAmaliyateLoole.SelectedValue
        Tozihat = TxtAmaliyateLoole_Tozih.Text

        Dim Sabt_Count As Integer = 0
        ' With no pipe rows the loop is skipped and the message reports 0.
        For j As Integer = 0 To GridViewAmaliyateLoole_Tbl.Rows.Count - 1
            ' This Guid is the key that every document of this pipe row is linked to.
            SAbtLoole_ID = Guid.NewGuid
            ' Cell order is fixed: 0 pipe id, 1 start PM, 2 end PM, 3 L_ID.
            Loole_ID = GridViewAmaliyateLoole_Tbl.Rows(j).Cells(0).Value
            PM_Ebteda = GridViewAmaliyateLoole_Tbl.Rows(j).Cells(1).Value
            PM_Enteha = GridViewAmaliyateLoole_Tbl.Rows(j).Cells(2).Value
            L_ID = GridViewAmaliyateLoole_Tbl.Rows(j).Cells(3).Value

            Insert_Failed = False
            insert_into_AmaliyatLooleSabt_Tbl(SAbtLoole_ID, Loole_ID, PM_Ebteda, PM_Enteha, Tarikh, AmaliyatLoole_ID, Tozihat, ProfileLoole_ID, L_ID)
            ' A failed pipe insert skips its documents, and the row is not counted.
            If Insert_Failed Then Continue For

            Dim Mostanadat As Guid
            Dim Namefile As String
            Dim Tarikh_MostandatLoole As String
            Dim Extention As String
            Dim MostanadatPath As String
            Dim Mostanad_Failed As Boolean = False
            ' The document loop sits inside the pipe loop, so every document is copied and
            ' inserted again for each pipe row, each time under a new Guid.
            For i As Integer = 0 To GridViewAmaliyateLoole_Mostanadat.Rows.Count - 1
                Mostanadat = Guid.NewGuid
                Namefile = GridViewAmaliyateLoole_Mostanadat.Rows(i).Cells(1).Value.ToString
                Tarikh_MostandatLoole = GridViewAmaliyateLoole_Mostanadat.Rows(i).Cells(3).Value.ToString
                Extention = GridViewAmaliyateLoole_Mostanadat.Rows(i).Cells(4).Value.ToString

                ' Read from the VB application settings store on each pass.
                MostanadatPath = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                ' Cell 2 holds the source path. The copy is named with the new Guid plus the
                ' extension from cell 4, so two copies never collide.
                FileCopy(GridViewAmaliyateLoole_Mostanadat.Rows(i).Cells(2).Value.ToString, MostanadatPath & "\MostanadatLoole\" & Mostanadat.ToString & Extention)

                Insert_Failed = False
                insert_into_AmaliyatLooleMostanad_Tbl(Mostanadat, SAbtLoole_ID, Namefile, Tarikh_MostandatLoole, Extention)
                ' When the database row fails, the copied file is deleted so no file is left
                ' without a record. The pipe record itself stays saved, but it is not counted.
                If Insert_Failed Then
                    Kill(MostanadatPath & "\MostanadatLoole\" & Mostanadat.ToString & Extention)
                    Mostanad_Failed = True
                End If
            Next
            If Not Mostanad_Failed Then Sabt_Count += 1

        Next

        ' The count is the number of pipe rows whose operation and documents were all saved.
        ' The insert methods report their own errors.
        MsgBox(" تعداد " & Sabt_Count.ToString & " عملیات لوله با موفقیت ثبت شد ", MsgBoxStyle.Information, "ثبت ملیات لوله")
    End Sub

    Sub insert_into_AmaliyatLooleSabt_Tbl(ByVal SAbtLoole_ID As Guid, ByVal Loole_ID As Double, ByVal PM_Ebteda As String, ByVal PM_Enteha As String, ByVal Tarikh As String, ByVal AmaliyatLoole_ID As Integer, ByVal Tozihat As String, ByVal Sader_Konande_Personal_ID As Integer, ByVal L_ID As String)

        ' Each call opens its own connection, which the Finally block closes on success or
        ' failure.
        Dim sqlConn As New SqlConnection(ClsConnectionString.MyConnection)

        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter

        Try

            cmd = New SqlCommand()
            sqlConn.Open()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = sqlConn
            cmd.CommandText = "InsertAmaliyatLooleSabt_Tbl"

            cmd.Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            cmd.Parameters.Add("@Loole_ID", SqlDbType.Float).Value = Loole_ID
            cmd.Parameters.Add("@PM_Ebteda", SqlDbType.NVarChar, 50).Value = PM_Ebteda
            cmd.Parameters.Add("@PM_Enteha", SqlDbType.NVarChar, 50).Value = PM_Enteha
            cmd.Parameters.Add("@Tarikh", SqlDbType.NVarChar, 10).Value = Tarikh
            cmd.Parameters.Add("@AmaliyatLoole_ID", SqlDbType.BigInt).Value = AmaliyatLoole_ID
            cmd.Parameters.Add("@Tozihat", SqlDbType.NVarChar, 255).Value = Tozihat
            cmd.Parameters.Add("@Sader_Konande_Personal_ID", SqlDbType.BigInt).Value = Sader_Konande_Personal_ID
            cmd.Parameters.Add("@L_ID", SqlDbType.NVarChar, 255).Value = L_ID
            ' These five parameters always receive the same fixed values from this form.
            cmd.Parameters.Add("@InventoryRate", SqlDbType.Int).Value = -1
            cmd.Parameters.Add("@OperatingRate", SqlDbType.Int).Value = -1
            cmd.Parameters.Add("@VideoMetryLength", SqlDbType.Float).Value = 0
            cmd.Parameters.Add("@PipeDiameter", SqlDbType.Float).Value = 0
            cmd.Parameters.Add("@PipeMaterial", SqlDbType.NVarChar, 50).Value = ""
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Tells the save loop to skip this row's documents.
            Insert_Failed = True
            MsgBox(ex.Message)
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try

    End Sub

    Sub insert_into_AmaliyatLooleMostanad_Tbl(ByVal Mostanadat As Guid, ByVal SAbtLoole_ID As Guid, ByVal Namefile As String, ByVal Tarikh As String, ByVal Extention As String)

        Dim sqlConn As New SqlConnection(ClsConnectionString.MyConnection)

        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter

        Try

            cmd = New SqlCommand()
            sqlConn.Open()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Connection = sqlConn
            cmd.CommandText = "InsertAmaliyatLooleMostanad_Tbl"

            cmd.Parameters.Add("@Mostanadat", SqlDbType.UniqueIdentifier).Value = Mostanadat
            cmd.Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            cmd.Parameters.Add("@Namefile", SqlDbType.NVarChar, 255).Value = Namefile
            cmd.Parameters.Add("@Tarikh", SqlDbType.NVarChar, 10).Value = Tarikh
            cmd.Parameters.Add("@Extention", SqlDbType.NVarChar, 10).Value = Extention

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Tells the save loop to delete the copied file and leave the row uncounted.
            Insert_Failed = True
            MsgBox(ex.Message)
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub

    Private Sub RadButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadButton2.Click
        FrmMostanadatLoole.ShowDialog()
        ' Disposed after closing, like the other dialogs, so each opening starts fresh.
        FrmMostanadatLoole.Dispose()
    End Sub

    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        ' Removes only the selected document row, and does nothing when none is selected.
        If GridViewAmaliyateLoole_Mostanadat.CurrentRow Is Nothing Then Exit Sub
        GridViewAmaliyateLoole_Mostanadat.CurrentRow.Delete()
    End Sub

    Private Sub RadButton3_Click(sender As System.Object, e As System.EventArgs) Handles RadButton3.Click
        FrmMostanadatelooleExcel.ShowDialog()
        FrmMostanadatelooleExcel.Dispose()
    End Sub


End Class
