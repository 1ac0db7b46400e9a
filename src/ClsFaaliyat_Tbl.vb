''' <summary>
''' Wraps rows of Faaliyat_Tbl, plus one procedure call and one delete keyed by a
''' Faaliyat_Fields_ID, as a data-access object over SQL Server that returns selects as DataTables.
''' A caller sets the properties first and then calls a method: the select-by-ID, fields, update and
''' delete methods read Faaliyat_ID, and insert and update send the title, code and count properties
''' as parameters. Every method opens the instance's own Con, runs one command through Cmd, and
''' closes Con again. The object therefore holds no open connection between calls. Failures are
''' caught and rethrown as a new Exception carrying only Err.Number as its message.
''' </summary>
Public Class ClsFaaliyat_Tbl
    ''' <summary>
    ''' Each instance has one connection, built from ClsConnectionString.MyConnection(). Each method
    ''' opens it and expects to find it closed, so one instance cannot serve two calls at the same
    ''' time.
    ''' </summary>
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    ''' <summary>
    ''' Shared command slot; most methods replace it with a fresh SqlCommand so parameters from an
    ''' earlier call do not carry over, but Fun_Faaliyat_Tbl_Select_ALL uses whatever is here.
    ''' </summary>
    Dim Cmd As New SqlClient.SqlCommand
    ''' <summary>
    ''' Reused adapter; each select points its SelectCommand at the current Cmd before calling Fill.
    ''' </summary>
    Dim Adap As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Key read by the select-by-ID, fields, update and delete methods; it is an Integer here but
    ''' sent as BigInt, which widens without loss.
    ''' </summary>
    Private _Faaliyat_ID As Integer
    Public Property Faaliyat_ID() As Integer
        Get
            Return _Faaliyat_ID
        End Get
        Set(ByVal Value As Integer)
            _Faaliyat_ID = Value
        End Set
    End Property

    Private _Faaliyate_Title As String
    Public Property Faaliyate_Title() As String
        Get
            Return _Faaliyate_Title
        End Get
        Set(ByVal Value As String)
            _Faaliyate_Title = Value
        End Set
    End Property

    Private _Code_Hamahangsazi As String
    Public Property Code_Hamahangsazi() As String
        Get
            Return _Code_Hamahangsazi
        End Get
        Set(ByVal Value As String)
            _Code_Hamahangsazi = Value
        End Set
    End Property
    Private _Tedade_Akse_Morede_niyaz As Integer
    Public Property Tedade_Akse_Morede_niyaz() As Integer
        Get
            Return _Tedade_Akse_Morede_niyaz
        End Get
        Set(ByVal Value As Integer)
            _Tedade_Akse_Morede_niyaz = Value
        End Set
    End Property
  
    ''' <summary>
    ''' Returns every row of Faaliyat_Tbl; an empty table gives a DataTable with columns but no
    ''' rows.
    ''' </summary>
    Public Function Fun_Faaliyat_Tbl_Select_ALL() As DataTable
        Dim DTable_Faaliyat_Tbl_Select_ALL As New DataTable
        Try
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Faaliyat_Tbl"
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill leaves the connection open because it was already open when called, so the
            ' explicit close below is needed.
            Adap.Fill(DTable_Faaliyat_Tbl_Select_ALL)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Faaliyat_Tbl_Select_ALL)
        Catch ex As Exception
            ' Close on an already closed connection has no effect, so this line also works when
            ' Open itself threw.
            Con.Close()
            ' The caller gets only the numeric Err.Number as the message text; the original
            ' exception is not attached as an inner exception.
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Uses the Faaliyat_ID property, not an argument, so set it first; an ID with no match yields
    ''' an empty table.
    ''' </summary>
    Public Function Fun_Faaliyat_Tbl_Select_By_Faaliyat_ID() As DataTable
        Dim DTable_Fun_Faaliyat_Tbl_Select_ID As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Faaliyat_Tbl WHERE Faaliyat_ID=@Faaliyat_ID"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_Faaliyat_Tbl_Select_ID)

            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_Faaliyat_Tbl_Select_ID)
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' Calls stored procedure Faaliyat_Tbl_Select_Feilds with the current Faaliyat_ID and returns
    ''' whatever rows it produces.
    ''' </summary>
    Public Function Fun_Faaliyat_Tbl_Select_Fieids_By_Faaliyat_ID() As DataTable
        Dim DT As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Faaliyat_Tbl_Select_Feilds"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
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
    ''' Unlike the methods above, takes its key as an argument rather than from a property and
    ''' passes it to stored procedure select_all_Faaliyat_Fields_ID_from_Faaliyat_Fields_ID.
    ''' </summary>
    Public Function Fun_Faaliyat_Fields_Tbl_Select_Faaliyat_Fields_ID(ByVal Faaliyat_Fields_ID As Integer) As DataTable
        Dim DTable_Fun_Faaliyat_Fields_Tbl_Select_ID As New DataTable
        Try
            Cmd = New SqlClient.SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "select_all_Faaliyat_Fields_ID_from_Faaliyat_Fields_ID"
            Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_Faaliyat_Fields_Tbl_Select_ID)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_Faaliyat_Fields_Tbl_Select_ID)
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' Sends Faaliyate_Title, Code_Hamahangsazi and Tedade_Akse_Morede_niyaz to stored procedure
    ''' Faaliyat_Tbl_Insert. Faaliyat_ID is not passed, and this method reads no key back.
    ''' </summary>
    Public Sub Sub_Faaliyat_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Faaliyat_Tbl_Insert"
            Cmd.Parameters.Add("@Faaliyate_Title", SqlDbType.NVarChar, 50).Value = Faaliyate_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            Cmd.Parameters.Add("@Tedade_Akse_Morede_niyaz", SqlDbType.BigInt).Value = Tedade_Akse_Morede_niyaz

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
    ''' Overwrites all three data columns of the row whose Faaliyat_ID matches; if none matches,
    ''' ExecuteNonQuery affects zero rows and no error is raised.
    ''' </summary>
    Public Sub Sub_Faaliyat_Tbl_Update_With_Faaliyat_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Faaliyat_Tbl SET Faaliyate_Title=@Faaliyate_Title,Code_Hamahangsazi=@Code_Hamahangsazi,Tedade_Akse_Morede_niyaz=@Tedade_Akse_Morede_niyaz WHERE Faaliyat_ID=@Faaliyat_ID"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
            Cmd.Parameters.Add("@Faaliyate_Title", SqlDbType.NVarChar, 50).Value = Faaliyate_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            Cmd.Parameters.Add("@Tedade_Akse_Morede_niyaz", SqlDbType.BigInt).Value = Tedade_Akse_Morede_niyaz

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
    ''' Deletes by the Faaliyat_ID property; an ID with no row deletes nothing and raises no error.
    ''' </summary>
    Public Sub Sub_Faaliyat_Tbl_Delete_With_Faaliyat_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Faaliyat_Tbl WHERE Faaliyat_ID=@Faaliyat_ID"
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
    ''' Deletes from Faaliyat_Fields_Tbl, not Faaliyat_Tbl, by the key given as argument; the
    ''' rows-affected count is discarded.
    ''' </summary>
    Public Sub Sub_Faaliyat_Fields_Tbl_Delete_With_Faaliyat_Fields_ID(ByVal Faaliyat_Fields_ID As Integer)
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Faaliyat_Fields_Tbl WHERE Faaliyat_Fields_ID=@Faaliyat_Fields_ID"
            Cmd.Parameters.Add("@Faaliyat_Fields_ID", SqlDbType.BigInt).Value = Faaliyat_Fields_ID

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
