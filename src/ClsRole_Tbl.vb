' Reads and edits Role_Tbl rows, taking the Role_id, Role_grade and Title properties as inputs, so
' a caller sets those properties first and then calls a method. Each method opens the shared
' connection, runs one command and closes the connection before returning or rethrowing an
' exception that carries only the error number. One method returns a row for each
' Personal_Role_Tbl row that references Role_id, so its row count shows how often the role is
' assigned.
Imports System.Data.SqlClient

Public Class ClsRole_Tbl
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

#Region "Prpoerities"
    ''' <summary>
    ''' Integer defaults to 0, so a method run before Role_id is set works on Role_ID 0.
    ''' </summary>
    Private _Role_id As Integer
    ''' <summary>
    ''' Gets or sets the value of Role_id field.
    ''' </summary>
    Public Property Role_id() As Integer
        Get
            Return Me._Role_id
        End Get
        Set(ByVal value As Integer)
            Me._Role_id = value
        End Set
    End Property

    Private _Role_grade As Integer
    ''' <summary>
    ''' Gets or sets the value of Role_grade field.
    ''' </summary>
    Public Property Role_grade() As Integer
        Get
            Return Me._Role_grade
        End Get
        Set(ByVal value As Integer)
            Me._Role_grade = value
        End Set
    End Property

    Private _Title As String
    ''' <summary>
    ''' Gets or sets the value of Title field.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
        End Set
    End Property


#End Region

#Region "Functions"
    ''' <summary>
    ''' SELECT ALL FROM Role_Tbl
    ''' </summary>
    Public Function Fun_Role_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Role_Tbl"
            ' Cmd is neither cleared nor replaced here, so it may still hold parameters from an
            ' earlier call on this instance. This query references none of them.
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            ' The connection is closed here on both paths. After the explicit close above, this
            ' close has no further effect.
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Function

    ''' <summary>
    ''' SELECT ALL FROM Role_Tbl where Role_Grade is Smaller Than Current_RoleID 
    ''' </summary>
    Public Function Fun_Role_Tbl_Select_ALL_where_Role_Grade_Smaller_Than_Current_RoleID() As DataTable
        Dim Dt As New DataTable
        Try
            ' A new command drops any parameters left by earlier calls before @Role_ID is added.
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            ' The stored procedure receives the current Role_id. Which roles it returns is decided
            ' inside the procedure.
            Cmd.CommandText = "Select_Role_where_grade_"
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_id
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

    ''' <summary>
    ''' SELECT * FROM Role_Tbl with Role_id
    ''' </summary>
    Public Function Fun_Role_Tbl_Select_By_Role_ID() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Role_Tbl WHERE Role_ID=@Role_ID"
            ' An empty result means no row has this Role_ID.
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_id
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

    ''' <summary>
    ''' INSERT INTO Role_Tbl
    ''' </summary>
    Public Sub Sub_Role_Tbl_Insert()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Role_ID is not in the column list, so its value comes from the table's definition,
            ' and the Role_id property is not read here.
            Cmd.CommandText = "insert into Role_Tbl (Title,Role_grade) values (@Title,@Role_grade)"
            ' The NVarChar size of 50 bounds the title value that is sent.
            Cmd.Parameters.Add("@Title", SqlDbType.NVarChar, 50).Value = Title
            Cmd.Parameters.Add("@Role_grade", SqlDbType.Int).Value = Role_grade
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' Update Role_Tbl with Role_ID
    ''' </summary>
    Public Sub Sub_Role_Tbl_Update_With_Role_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Role_Tbl SET Title=@Title,Role_grade=@Role_grade WHERE Role_ID=@Role_ID"
            ' Parameters are bound by name, so adding @Role_ID before the others does not conflict
            ' with the placeholder order in the SQL.
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_id
            Cmd.Parameters.Add("@Title", SqlDbType.NVarChar, 50).Value = Title
            Cmd.Parameters.Add("@Role_grade", SqlDbType.Int).Value = Role_grade
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' Delete from Role_Tbl with Role_ID
    ''' </summary>
    Public Sub Sub_Role_Tbl_Delete_With_Role_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Deleting a Role_ID that has no row affects nothing and raises no error.
            Cmd.CommandText = "DELETE FROM Role_Tbl WHERE Role_ID=@Role_ID"
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_id
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' select Role_ID use In Personal_Tbl 
    ''' </summary>
    Public Function Sub_Role_Tbl_select_role_used_in_personal_tbl() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' The constant 9 only gives each matching row a column. The row count is the real
            ' result, and zero rows means no Personal_Role_Tbl row uses this Role_ID.
            Cmd.CommandText = "SELECT 9 FROM Personal_Role_Tbl WHERE Role_ID=@Role_ID"
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_id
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
