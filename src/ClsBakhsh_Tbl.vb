''' <summary>
''' Wraps create, read, update and delete access to the Bakhsh_Tbl table on SQL Server. Callers set
''' the Bakhsh_ID, Bakhsh_Title and Faaliyat_ID properties, then call a select function that returns
''' a filled DataTable, or a Sub that inserts, updates or deletes. Each method opens the one
''' connection held by the instance, builds a fresh command, runs it and closes the connection
''' again, so one instance should not run two calls at once. A failure closes the connection and
''' surfaces as a new Exception whose message is only the Err.Number value.
''' </summary>
Public Class ClsBakhsh_Tbl
    ''' <summary>
    ''' Built once from ClsConnectionString.MyConnection and shared by every method. Each method
    ''' opens it at the start and closes it before returning or throwing, so it is closed between
    ''' calls.
    ''' </summary>
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
    ''' <summary>
    ''' Replaced by a new command at the top of each method, so parameters added by an earlier call
    ''' never carry over to the next one.
    ''' </summary>
    Dim Cmd As New SqlClient.SqlCommand
    ''' <summary>
    ''' Reused adapter. Its SelectCommand is pointed at the current command before each Fill.
    ''' </summary>
    Dim Adap As New SqlClient.SqlDataAdapter
    Dim _Bakhsh_ID As Integer
    Dim _Bakhsh_Title As String
    Dim _Faaliyat_ID As Integer

    Property Bakhsh_ID() As Integer
        Set(ByVal value As Integer)
            _Bakhsh_ID = value
        End Set
        Get
            Return _Bakhsh_ID
        End Get
    End Property

    Property Bakhsh_Title() As String
        Set(ByVal value As String)
            _Bakhsh_Title = value
        End Set
        Get
            Return _Bakhsh_Title
        End Get
    End Property

    Property Faaliyat_ID() As Integer
        Set(ByVal value As Integer)
            _Faaliyat_ID = value
        End Set
        Get
            Return _Faaliyat_ID
        End Get
    End Property

    ''' <summary>
    ''' Returns the rows whose Faaliyat_ID equals the Faaliyat_ID property. If the property was
    ''' never set, the filter is 0, and a filter that matches nothing gives an empty DataTable.
    ''' </summary>
    Function Fun_Bakhsh_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Bakhsh_Tbl WHERE Faaliyat_ID=@Faaliyat_ID"
            ' The Integer property is sent as BigInt, which widens it without loss.
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill finds the connection already open and leaves it that way, which is why the
            ' explicit close below is still needed.
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Dt
        Catch ex As Exception
            ' The original exception ex is not passed on. Callers receive only the error number as
            ' the message text.
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Overload that takes the activity id as an argument. The parameter shadows the Faaliyat_ID
    ''' property, so the property is neither read nor changed.
    ''' </summary>
    Function Fun_Bakhsh_Tbl_Select_ALL(ByVal Faaliyat_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Bakhsh_Tbl WHERE Faaliyat_ID=@Faaliyat_ID"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Returns the rows whose Bakhsh_ID equals the property, or an empty table when none matches.
    ''' </summary>
    Function Fun_Bakhsh_Tbl_Select_By_Bakhsh_ID() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Bakhsh_Tbl WHERE Bakhsh_ID=@Bakhsh_ID"
            Cmd.Parameters.Add("@Bakhsh_ID", SqlDbType.BigInt).Value = Bakhsh_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Runs the stored procedure Select_Fields_of_Special_Bakhsh with the current Bakhsh_ID and
    ''' returns whatever result set it produces.
    ''' </summary>
    Function Fun_Bakhsh_Tbl_Select_By_Bakhsh_ID_Field() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            ' With StoredProcedure as the type, CommandText is read as a procedure name rather
            ' than as SQL text.
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Select_Fields_of_Special_Bakhsh"
            Cmd.Parameters.Add("@Bakhsh_ID", SqlDbType.BigInt).Value = Bakhsh_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from Bakhsh_Title and Faaliyat_ID. Bakhsh_ID is not in the column list, so
    ''' the database supplies the key.
    ''' </summary>
    Sub Sub_Bakhsh_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "Insert into Bakhsh_Tbl (Bakhsh_Title,Faaliyat_ID) Values(@Bakhsh_Title,@Faaliyat_ID)"
            ' Declared as NVarChar(50), so a title longer than 50 characters is truncated when
            ' sent.
            Cmd.Parameters.Add("@Bakhsh_Title", SqlDbType.NVarChar, 50).Value = Bakhsh_Title
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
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
    ''' Changes only the title of the row matching Bakhsh_ID and leaves Faaliyat_ID untouched. A
    ''' Bakhsh_ID that matches no row updates nothing and raises no error.
    ''' </summary>
    Sub Sub_Bakhsh_Tbl_Update_With_Bakhsh_ID()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Bakhsh_Tbl SET Bakhsh_Title=@Bakhsh_Title WHERE Bakhsh_ID=@Bakhsh_ID"
            Cmd.Parameters.Add("@Bakhsh_ID", SqlDbType.BigInt).Value = Bakhsh_ID
            Cmd.Parameters.Add("@Bakhsh_Title", SqlDbType.NVarChar, 50).Value = Bakhsh_Title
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
    ''' Deletes the row matching the Bakhsh_ID property. If no row matches, nothing is deleted and
    ''' no error is raised.
    ''' </summary>
    Sub Sub_Bakhsh_Tbl_Delete_With_Bakhsh_ID()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Bakhsh_Tbl WHERE Bakhsh_ID=@Bakhsh_ID"
            Cmd.Parameters.Add("@Bakhsh_ID", SqlDbType.BigInt).Value = Bakhsh_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub
End Class
