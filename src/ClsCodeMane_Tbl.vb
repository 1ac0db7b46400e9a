''' <summary>
''' Reads and writes Code_Mane_Tbl rows through the instance's properties: Mane_Title, a
''' Code_Hamahangsazi string and three Integer values, Bazdar, Vazn and Nomre. It also looks up the
''' Dastour_Tbl rows linked to one Code_Mane_ID. Callers set the properties and then call the insert
''' or update Sub. Delete takes its id as an argument, while the Dastour_Tbl lookup reads the
''' Code_Mane_ID property. Every method opens and closes the same connection field and rethrows
''' errors as a new Exception that holds only Err.Number.
''' </summary>
Public Class ClsCodeMane_Tbl
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter
    Dim _Code_Mane_ID As Integer
    Dim _Mane_Title As String
    Dim _Code_Hamahangsazi As String
    Dim _Bazdar As Integer
    Dim _Vazn As Integer
    Dim _Nomre As Integer

    Property Code_Mane_ID() As Integer
        Set(ByVal value As Integer)
            _Code_Mane_ID = value
        End Set
        Get
            Return _Code_Mane_ID
        End Get
    End Property

    Property Mane_Title() As String
        Set(ByVal value As String)
            _Mane_Title = value
        End Set
        Get
            Return _Mane_Title
        End Get
    End Property

    Property Code_Hamahangsazi() As String
        Set(ByVal value As String)
            _Code_Hamahangsazi = value
        End Set
        Get
            Return _Code_Hamahangsazi
        End Get
    End Property

    Property Bazdar() As Integer
        Set(ByVal value As Integer)
            _Bazdar = value
        End Set
        Get
            Return _Bazdar
        End Get
    End Property

    Property Vazn() As Integer
        Set(ByVal value As Integer)
            _Vazn = value
        End Set
        Get
            Return _Vazn
        End Get
    End Property

    Property Nomre() As Integer
        Set(ByVal value As Integer)
            _Nomre = value
        End Set
        Get
            Return _Nomre
        End Get
    End Property

    ''' <summary>
    ''' Returns all rows of Code_Mane_Tbl. Cmd is not recreated here, so it may still hold
    ''' parameters added by an earlier call on this instance, though the query uses none of them.
    ''' </summary>
    Function Fun_CodeMane_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Code_Mane_Tbl"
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
    ''' Inserts one row built from the five data properties. Code_Mane_ID is left out of the column
    ''' list, so its value comes from the database.
    ''' </summary>
    Sub Sub_CodeMane_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "Insert into Code_Mane_Tbl (Mane_Title,Code_Hamahangsazi,Bazdar,Vazn,Nomre) Values(@Mane_Title,@Code_Hamahangsazi,@Bazdar,@Vazn,@Nomre)"
            ' Both strings go as NVarChar(50) and are truncated beyond 50 characters. If a string
            ' property is still Nothing, the parameter has no value and SQL Server rejects the
            ' command as missing that parameter.
            Cmd.Parameters.Add("@Mane_Title", SqlDbType.NVarChar, 50).Value = Mane_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            ' The three numeric columns are sent as Int, which matches the Integer properties
            ' directly.
            Cmd.Parameters.Add("@Bazdar", SqlDbType.Int).Value = Bazdar
            Cmd.Parameters.Add("@Vazn", SqlDbType.Int).Value = Vazn
            Cmd.Parameters.Add("@Nomre", SqlDbType.Int).Value = Nomre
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
    ''' Rewrites all five data columns of the row whose key equals the Code_Mane_ID property. To
    ''' change a single column, the caller must first load the other four values into the
    ''' properties.
    ''' </summary>
    Sub Sub_CodeMane_Tbl_Update_With_CodeMane_ID()
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Code_Mane_Tbl SET Mane_Title=@Mane_Title,Code_Hamahangsazi=@Code_Hamahangsazi,Bazdar=@Bazdar,Vazn=@Vazn,Nomre=@Nomre WHERE Code_Mane_ID=@Code_Mane_ID"
            Cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = Code_Mane_ID
            Cmd.Parameters.Add("@Mane_Title", SqlDbType.NVarChar, 50).Value = Mane_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            Cmd.Parameters.Add("@Bazdar", SqlDbType.Int).Value = Bazdar
            Cmd.Parameters.Add("@Vazn", SqlDbType.Int).Value = Vazn
            Cmd.Parameters.Add("@Nomre", SqlDbType.Int).Value = Nomre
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
    ''' The argument shadows the Code_Mane_ID property, so the property is neither read nor set. An
    ''' id that matches no row deletes nothing.
    ''' </summary>
    Sub Sub_Code_Mane_Tbl_Delete_With_Code_Mane_ID(ByVal Code_Mane_ID As Integer)
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Code_Mane_Tbl WHERE Code_Mane_ID=@Code_Mane_ID"
            Cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = Code_Mane_ID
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
    ''' Returns the Dastour_Tbl rows whose Code_Mane_ID equals this instance's property. For
    ''' example, setting Code_Mane_ID to 5 first returns the rows linked to 5. If the property was
    ''' never set, the filter is 0.
    ''' </summary>
    Function Fun_Dastour_Tbl_Select_With_Code_Mane() As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Dastour_Tbl where Code_Mane_ID = @Code_Mane_ID"
            Cmd.Parameters.Add("@Code_Mane_ID", SqlDbType.BigInt).Value = Code_Mane_ID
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
