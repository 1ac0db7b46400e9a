''' <summary>
''' Gives data access to boodje_Tbl and the View_Boodje view. Callers set the properties
''' (Faaliyat_ID, the TarikhS and TarikhE strings, the Double Tedad, Mantaghe_ID and Nahiye_ID, plus
''' Boodje_ID for updates). They then call a Sub to insert, update or delete, or a function that
''' returns a DataTable. Each call opens the instance's single connection, runs one command and
''' closes it again. Insert goes through a stored procedure, the other writes use inline
''' parameterised SQL, and every failure is rethrown as a new Exception that carries just
''' Err.Number.
''' </summary>
Public Class ClsBoodje
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter
    Dim _Boodje_ID As Integer
    Dim _Faaliyat_ID As Integer
    ''' <summary>
    ''' TarikhS and TarikhE are kept as free text and sent as NVarChar(50). The class never parses
    ''' or checks them.
    ''' </summary>
    Dim _TarikhS As String
    Dim _TarikhE As String
    Dim _Tedad As Double
    Dim _Mantaghe_ID As Integer
    Dim _Nahiye_ID As Integer

    Property Boodje_ID() As Integer
        Set(ByVal value As Integer)
            _Boodje_ID = value
        End Set
        Get
            Return _Boodje_ID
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

    Property Mantaghe_ID() As Integer
        Set(ByVal value As Integer)
            _Mantaghe_ID = value
        End Set
        Get
            Return _Mantaghe_ID
        End Get
    End Property

    Property Nahiye_ID() As Integer
        Set(ByVal value As Integer)
            _Nahiye_ID = value
        End Set
        Get
            Return _Nahiye_ID
        End Get
    End Property

    Property TarikhS() As String
        Set(ByVal value As String)
            _TarikhS = value
        End Set
        Get
            Return _TarikhS
        End Get
    End Property

    Property TarikhE() As String
        Set(ByVal value As String)
            _TarikhE = value
        End Set
        Get
            Return _TarikhE
        End Get
    End Property

    Property Tedad() As Double
        Set(ByVal value As Double)
            _Tedad = value
        End Set
        Get
            Return _Tedad
        End Get
    End Property

    ''' <summary>
    ''' Returns every row of boodje_Tbl. Unlike the write methods, this one keeps using the field
    ''' Cmd instead of creating a new one. After an earlier call on the same instance, the command
    ''' still carries that call's parameters, but the query text references none of them.
    ''' </summary>
    Function Fun_boodje_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM boodje_Tbl"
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
    ''' Sends all six data properties to the stored procedure boodje_Tbl_Insert. Boodje_ID is not
    ''' passed, so the procedure decides the key. The parameter names here must match the
    ''' procedure's declared parameters.
    ''' </summary>
    Sub Sub_boodje_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "boodje_Tbl_Insert"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            Cmd.Parameters.Add("@TarikhS", SqlDbType.NVarChar, 50).Value = TarikhS
            Cmd.Parameters.Add("@TarikhE", SqlDbType.NVarChar, 50).Value = TarikhE
            ' A Double maps to SQL float without loss of precision.
            Cmd.Parameters.Add("@Tedad", SqlDbType.Float).Value = Tedad
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            ' This catch does not close the connection itself. The Finally block below does, and
            ' it runs both after success and before the new exception leaves the Sub.
            Throw New Exception(Err.Number)
        Finally
            ' Guarded by the state check because the success path above may already have closed
            ' the connection.
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites all six data columns of the row matching Boodje_ID with the current property
    ''' values. Any Integer or Double property left unset writes 0 over the stored value.
    ''' </summary>
    Sub Sub_boodje_Tbl_Update_With_boodje_ID()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE boodje_Tbl SET Faaliyat_ID=@Faaliyat_ID,TarikhS=@TarikhS,TarikhE=@TarikhE,Tedad=@Tedad,Mantaghe_ID=@Mantaghe_ID,Nahiye_ID=@Nahiye_ID WHERE Boodje_ID=@Boodje_ID"
            Cmd.Parameters.Add("@Boodje_ID", SqlDbType.BigInt).Value = Boodje_ID
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            Cmd.Parameters.Add("@TarikhS", SqlDbType.NVarChar, 50).Value = TarikhS
            Cmd.Parameters.Add("@TarikhE", SqlDbType.NVarChar, 50).Value = TarikhE
            Cmd.Parameters.Add("@Tedad", SqlDbType.Float).Value = Tedad
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub
    Sub Sub_Boodje_Tbl_Delete_With_Boodje_ID(ByVal Code_Mane_ID As Integer)
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Boodje_Tbl WHERE Boodje_ID=@Boodje_ID"
            Cmd.Parameters.Add("@Boodje_ID", SqlDbType.BigInt).Value = Code_Mane_ID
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
    ''' Returns every row of View_Boodje, reusing the field Cmd in the same way the table select
    ''' does.
    ''' </summary>
    Function Fun_viewboodje_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM View_Boodje"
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


End Class
