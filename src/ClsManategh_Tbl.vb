''' <summary>
''' Holds one Mantaghe_Tbl row's ID and title in properties and runs SQL Server commands with them,
''' returning selects as DataTables. The selects return all rows, the rows a stored procedure gives
''' for a Personal_ID argument, or the rows that Nahiye_Tbl_Select_With_MantagheID returns for the
''' current Mantaghe_ID. Insert, update and delete send the properties as parameters. Each method
''' opens the instance's connection, runs one command and closes it, from the Catch block on
''' failure. Failures reach the caller as a new Exception whose message is Err.Number.
''' </summary>
Public Class ClsManategh_Tbl
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Key used as a BigInt parameter by insert, update, delete and both
    ''' Nahiye_Tbl_Select_With_MantagheID calls; set it before any of them.
    ''' </summary>
    Private _Mantaghe_ID As Integer
    Public Property Mantaghe_ID() As Integer
        Get
            Return _Mantaghe_ID
        End Get
        Set(ByVal Value As Integer)
            _Mantaghe_ID = Value
        End Set
    End Property

    Private _Mantaghe_Title As String
    Public Property Mantaghe_Title() As String
        Get
            Return _Mantaghe_Title
        End Get
        Set(ByVal Value As String)
            _Mantaghe_Title = Value
        End Set
    End Property

#Region "Function and Sub for Select Insert Update Delete With Default Key"

    ''' <summary>
    ''' Uses the Cmd field without replacing it, unlike the other methods here, and returns every
    ''' Mantaghe_Tbl row.
    ''' </summary>
    Public Function Fun_Mantaghe_Tbl_Select_ALL() As DataTable
        Dim DTable_Fun_Mantaghe_Tbl_Select_ALL As New DataTable
        Try
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "select * from Mantaghe_Tbl"

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_Mantaghe_Tbl_Select_ALL)
            ' Fill leaves an already open connection open, so the close has to be explicit here.
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_Mantaghe_Tbl_Select_ALL)
        Catch ex As Exception
            ' This is also reached when Open fails; closing an already closed connection has no
            ' effect.
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' This overload is filtered by Personal_ID through a stored procedure. It creates a new
    ''' command on each call.
    ''' </summary>
    Public Function Fun_Mantaghe_Tbl_Select_ALL(ByVal Personal_ID As Integer) As DataTable
        Dim DTable_Fun_Mantaghe_Tbl_Select_ALL As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()

            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Mantaghehayei_ke_in_admin_tahte_control_darad"
            ' The argument, not the Mantaghe_ID property, supplies the parameter; an Integer value
            ' widens to BigInt.
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_Mantaghe_Tbl_Select_ALL)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_Mantaghe_Tbl_Select_ALL)
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Passes both Mantaghe_Title and Mantaghe_ID to stored procedure Mantaghe_Tbl_Insert, so the
    ''' caller must set the ID before inserting.
    ''' </summary>
    Public Sub Sub_Mantaghe_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Mantaghe_Tbl_Insert"
            Cmd.Parameters.Add("@Mantaghe_Title", SqlDbType.NVarChar, 50).Value = Mantaghe_Title
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID

            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the title of the row matching Mantaghe_ID; zero matched rows is not an error.
    ''' </summary>
    Public Sub Sub_Mantaghe_Tbl_Update_With_Mantaghe_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Mantaghe_Tbl SET Mantaghe_Title=@Mantaghe_Title WHERE Mantaghe_ID=@Mantaghe_ID"
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Mantaghe_Title", SqlDbType.NVarChar, 50).Value = Mantaghe_Title

            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row matching Mantaghe_ID; the rows-affected count is ignored.
    ''' </summary>
    Public Sub Sub_Mantaghe_Tbl_Delete_With_Mantaghe_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Mantaghe_Tbl WHERE Mantaghe_ID=@Mantaghe_ID"
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID

            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Runs the same stored procedure with the same parameter as
    ''' Fun_Nahiye_Tbl_Select_Fieids_By_Mantaghe_ID, so the two return the same rows for a given
    ''' Mantaghe_ID.
    ''' </summary>
    Public Function Fun_Mantaghe_Tbl_Select_Fieids_By_Mantaghe_ID() As DataTable
        Dim DT As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Nahiye_Tbl_Select_With_MantagheID"
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DT)
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of Nahiye_Tbl_Select_With_MantagheID for the current Mantaghe_ID; a value
    ''' with no matches yields an empty table.
    ''' </summary>
    Public Function Fun_Nahiye_Tbl_Select_Fieids_By_Mantaghe_ID() As DataTable
        Dim DT As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Nahiye_Tbl_Select_With_MantagheID"
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DT)
        Catch ex As Exception
            Con.Close()
            ' As elsewhere in this class, only Err.Number survives in the rethrown exception.
            Throw New Exception(Err.Number)
        End Try
    End Function
End Class
