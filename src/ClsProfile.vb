' Reads, inserts, updates and deletes Profile_Tbl rows, each of which links a person to a Nahiye
' and a Sherkat, and reads the AL_Tbl rows for a profile. All methods share the instance's one
' connection, command and adapter. Each method opens Con, sets up Cmd, runs it and closes Con
' before returning or rethrowing. Cmd keeps its parameters from one call to the next unless a
' method clears them or replaces Cmd. Calls on one instance must run one at a time, because
' SqlConnection.Open fails on a connection that is already open.
Imports System.Data.SqlClient

Public Class ClsProfile
    ''' <summary>
    ''' One connection per instance, built from the shared connection string and opened and closed
    ''' inside each method rather than kept open.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    ''' <summary>
    ''' Reused by every method, which reassigns CommandType, Connection and CommandText each time
    ''' before running it.
    ''' </summary>
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

#Region "Prpoerities"

#End Region

#Region "Functions"
    ''' <summary>
    ''' SELECT ALL FROM Profile_Tbl
    ''' </summary>
    Public Function Fun_Profile_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            ' Calls the same stored procedure as the Personal_ID overload, but with an empty
            ' parameter list. Which rows come back is decided inside the procedure.
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Select_from_Profile"
            Cmd.Parameters.Clear()

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill leaves Con open because Con was already open when Fill started, so the explicit
            ' close that follows is what releases it.
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            ' The caught exception is replaced by a new one whose message is only the Visual Basic
            ' error number as text, so callers see that number and not the original message.
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' SELECT ALL FROM Profile_Tbl Filter by Personal_ID
    ''' </summary>
    Public Function Fun_Profile_Tbl_Select_ALL(ByVal Personal_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Select_from_Profile"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            ' Closing an already closed SqlConnection raises no error, so this line also works
            ' when Con.Open itself threw.
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' SELECT ALL FROM Profile_Tbl Filter by Personal_ID
    ''' </summary>
    Public Function Fun_Profile_Tbl_Select_ALL(ByVal Personal_ID As Integer, ByVal Mantaghe_ID As String, ByVal Nahiye_ID As String, ByVal Sherkat_ID As String) As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' The clear must come before CommandText is built, because building the text calls
            ' Fun_In_List, which adds the list parameters to Cmd. Clearing afterwards would remove
            ' them.
            Cmd.Parameters.Clear()
            ' The inner joins keep only profiles whose Sherkat, Nahiye, Mantaghe and Personal rows
            ' all exist. Under SQL Server's default null concatenation, Name_Family is NULL if
            ' either name part is NULL. Each IN list holds parameter names, not the raw values.
            Cmd.CommandText = "SELECT        Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS Name_Family, Sherkat_Tbl.*, Nahiye_Tbl.*, Mantaghe_Tbl.*, Profile_Tbl_1.*, Personal_Tbl.* " & _
                              "FROM            Mantaghe_Tbl INNER JOIN " & _
                              "                         Nahiye_Tbl ON Mantaghe_Tbl.Mantaghe_ID = Nahiye_Tbl.Mantaghe_ID INNER JOIN " & _
                              "                         Profile_Tbl AS Profile_Tbl_1 INNER JOIN " & _
                              "                         Sherkat_Tbl ON Profile_Tbl_1.Sherkat_ID = Sherkat_Tbl.Sherkat_ID ON Nahiye_Tbl.Nahiye_ID = Profile_Tbl_1.Nahiye_ID INNER JOIN " & _
                              "                         Personal_Tbl ON Profile_Tbl_1.Personal_ID = Personal_Tbl.Personal_ID " & _
                              "WHERE        (Personal_Tbl.Personal_ID = @Personal_ID) AND (Mantaghe_Tbl.Mantaghe_ID in (" & Fun_In_List("Mantaghe_ID", Mantaghe_ID) & ") AND (Nahiye_Tbl.Nahiye_ID in (" & Fun_In_List("Nahiye_ID", Nahiye_ID) & ")) AND (Sherkat_Tbl.Sherkat_ID in (" & Fun_In_List("Sherkat_ID", Sherkat_ID) & ")))"
            ' SqlClient binds text-command parameters by name, so adding this parameter after the
            ' list parameters does not matter.
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            Return Dt
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            ' Finally runs after Return Dt has been evaluated, so the connection closes on both
            ' the success path and the error path.
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds one parameter for each comma-separated value and returns their names
    ''' </summary>
    Private Function Fun_In_List(ByVal Prefix As String, ByVal Values As String) As String
        Dim Names As New List(Of String)
        Dim Index As Integer = 0
        ' Nothing is treated as an empty string, which splits into one empty item, so each list
        ' always yields at least one parameter. For example, Prefix "Nahiye_ID" with Values "'4',
        ' 9" gives @Nahiye_ID0 = "4" and @Nahiye_ID1 = "9" and returns "@Nahiye_ID0,@Nahiye_ID1".
        For Each Item As String In If(Values, "").Split(","c)
            Dim Name As String = "@" & Prefix & Index
            ' Whitespace is trimmed first and single quotes second, so quoted input such as "'4'"
            ' is sent as the string "4".
            Cmd.Parameters.AddWithValue(Name, Item.Trim().Trim("'"c))
            Names.Add(Name)
            Index += 1
        Next
        Return String.Join(",", Names)
    End Function

    ''' <summary>
    ''' SELECT ALL FROM Profile_Tbl Filter by Personal_ID
    ''' </summary>
    Public Function Fun_Profile_Tbl_Select_ALL_user(ByVal Personal_ID As Integer, ByVal Mantaghe_ID As String, ByVal Nahiye_ID As String, ByVal Sherkat_ID As String) As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Uses the same joins as the filtered overload but filters by person only, so every
            ' profile of the person comes back whatever its Mantaghe, Nahiye or Sherkat.
            Cmd.CommandText = "SELECT        Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS Name_Family, Sherkat_Tbl.*, Nahiye_Tbl.*, Mantaghe_Tbl.*, Profile_Tbl_1.*, Personal_Tbl.* " & _
                              "FROM            Mantaghe_Tbl INNER JOIN " & _
                              "                         Nahiye_Tbl ON Mantaghe_Tbl.Mantaghe_ID = Nahiye_Tbl.Mantaghe_ID INNER JOIN " & _
                              "                         Profile_Tbl AS Profile_Tbl_1 INNER JOIN " & _
                              "                         Sherkat_Tbl ON Profile_Tbl_1.Sherkat_ID = Sherkat_Tbl.Sherkat_ID ON Nahiye_Tbl.Nahiye_ID = Profile_Tbl_1.Nahiye_ID INNER JOIN " & _
                              "                         Personal_Tbl ON Profile_Tbl_1.Personal_ID = Personal_Tbl.Personal_ID " & _
                              "WHERE        (Personal_Tbl.Personal_ID = @Personal_ID)"

            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            Return Dt
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Function

    ''' <summary>
    ''' INSERT INTO Profile_Tbl
    ''' </summary>
    Public Sub Fun_Profile_Tbl_Insert(ByVal Personal_ID As Integer, ByVal Nahiye_ID As Integer, ByVal Sherkat_ID As Integer)
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Profile_ID is not in the column list, so its value comes from the table's own
            ' definition.
            Cmd.CommandText = "Insert into Profile_Tbl (Personal_ID,Nahiye_ID,Sherkat_ID) values (@Personal_ID,@Nahiye_ID,@Sherkat_ID)"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' UPDATE Profile_Tbl
    ''' </summary>
    Public Sub Fun_Profile_Tbl_Update(ByVal Profile_ID As Integer, ByVal Personal_ID As Integer, ByVal Nahiye_ID As Integer, ByVal Sherkat_ID As Integer)
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Rewrites all three links of the profile matched by Profile_ID. A Profile_ID with no
            ' row changes nothing and raises no error.
            Cmd.CommandText = "UPDATE Profile_Tbl SET Personal_ID=@Personal_ID,Nahiye_ID=@Nahiye_ID,Sherkat_ID=@Sherkat_ID WHERE Profile_ID=@Profile_ID"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' DELETE FROM Profile_Tbl WITH Profile_ID
    ''' </summary>
    Public Sub Sub_Profile_Tbl_Delete_With_Profile_ID(ByVal Profile_ID As Integer)
        Try
            ' A new command starts with an empty Parameters collection, which does the job that
            ' Parameters.Clear does in the other methods.
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Profile_Tbl WHERE Profile_ID=@Profile_ID"
            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' SELECT ALL FROM AL_Tbl WITH Profile_ID
    ''' </summary>
    Public Function Sub_AL_Tbl_Select_With_Profile_ID(ByVal Profile_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Returns the AL_Tbl rows that reference the profile. An empty table means there are
            ' none.
            Cmd.CommandText = "Select * from AL_Tbl WHERE Profile_ID=@Profile_ID"
            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

#End Region


End Class
