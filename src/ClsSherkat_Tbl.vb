' Reads and edits Sherkat_Tbl rows and lists the profiles linked to a company. Insert, update and
' delete take their values from the Sherkat_ID, Nahiye_ID and Sherkat_Title properties, while the
' filtered reads take their ID as an argument. Every method opens the instance's one connection,
' runs one command through the shared Cmd and closes the connection before returning or rethrowing
' an exception that carries only the error number. Methods that replace Cmd or clear its
' parameters first avoid resending parameters from an earlier call.
Imports System.Data.SqlClient

Public Class ClsSherkat_Tbl
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

#Region "Prpoerities"
    ''' <summary>
    ''' Defaults to 0, which update and delete use until the property is set.
    ''' </summary>
    Private _Sherkat_ID As Integer
    ''' <summary>
    ''' Gets or sets the value of Sherkat_ID field.
    ''' </summary>
    Public Property Sherkat_ID() As Integer
        Get
            Return Me._Sherkat_ID
        End Get
        Set(ByVal value As Integer)
            Me._Sherkat_ID = value
        End Set
    End Property


    ''' <summary>
    ''' Sent as the company's Nahiye link by both insert and update.
    ''' </summary>
    Private _Nahiye_ID As Integer
    ''' <summary>
    ''' Gets or sets the value of Nahiye_ID field.
    ''' </summary>
    Public Property Nahiye_ID() As Integer
        Get
            Return Me._Nahiye_ID
        End Get
        Set(ByVal value As Integer)
            Me._Nahiye_ID = value
        End Set
    End Property

    Private _Sherkat_Title As String
    ''' <summary>
    ''' Gets or sets the value of Sherkat_Title field.
    ''' </summary>
    Public Property Sherkat_Title() As String
        Get
            Return Me._Sherkat_Title
        End Get
        Set(ByVal value As String)
            Me._Sherkat_Title = value
        End Set
    End Property


#End Region

#Region "Functions"
    ''' <summary>
    ''' SELECT ALL FROM Sherkat_Tbl
    ''' </summary>
    Public Function Fun_Sherkat_Tbl_Select_ALL() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "select * from Sherkat_Tbl"
            Adap.SelectCommand = Cmd
            ' No parameters are cleared here. The query references none, so leftovers from an
            ' earlier call on this instance are not used by the SQL.
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' SELECT ALL FROM Sherkat_Tbl
    ''' </summary>
    Public Function Fun_Sherkat_Tbl_Select_ALL_MantagheNahiye() As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' The inner joins return only companies whose Nahiye and that Nahiye's Mantaghe exist.
            ' Companies without a matching Nahiye are left out. The result adds the Nahiye and
            ' Mantaghe IDs and titles to a fixed list of company columns.
            Cmd.CommandText = "SELECT dbo.Sherkat_Tbl.Sherkat_ID, dbo.Sherkat_Tbl.Sherkat_Title, dbo.Sherkat_Tbl.Noe_Sherkat, dbo.Sherkat_Tbl.Adres, " & _
                              "dbo.Sherkat_Tbl.Tel, dbo.Sherkat_Tbl.Mobile,dbo.Sherkat_Tbl.Shomare_Gharardad, dbo.Sherkat_Tbl.Tarikhe_Shoroe_Gharardad, dbo.Sherkat_Tbl.Tarikhe_Payane_Gharardad, dbo.Sherkat_Tbl.Tarikhe_Etmam_Gharardad," & _
                              "dbo.Nahiye_Tbl.Nahiye_ID, dbo.Nahiye_Tbl.Nahiye_Title, dbo.Mantaghe_Tbl.Mantaghe_ID, dbo.Mantaghe_Tbl.Mantaghe_Title " & _
                              "FROM         dbo.Nahiye_Tbl INNER JOIN  " & _
                              "dbo.Mantaghe_Tbl ON dbo.Nahiye_Tbl.Mantaghe_ID = dbo.Mantaghe_Tbl.Mantaghe_ID INNER JOIN  " & _
                              "dbo.Sherkat_Tbl ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Sherkat_Tbl.Nahiye_ID"
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill leaves Con open because it was already open, so the close on the next line is
            ' still needed.
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' SELECT ALL FROM Sherkat_Tbl filter  by Nahiye_ID
    ''' </summary>
    Public Function Fun_Sherkat_Tbl_Select_ALL(ByVal Nahiye_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            ' Sends the Nahiye_ID argument, not the property. Which companies match is decided
            ' inside the procedure.
            Cmd.CommandText = "Select_all_sherkat_filter_by_Nahiye"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function
    ''' <summary>
    ''' INSERT INTO Sherkat_Tbl
    ''' </summary>
    Public Sub Sub_Sherkat_Tbl_Insert()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            ' The procedure receives only the title and Nahiye_ID. Sherkat_ID is not sent, so the
            ' new row's ID does not come from the property.
            Cmd.CommandText = "Sherkat_Tbl_Insert"
            ' The NVarChar size of 100 bounds the title that is sent.
            Cmd.Parameters.Add("@Sherkat_Title", SqlDbType.NVarChar, 100).Value = Sherkat_Title
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub


    ''' <summary>
    ''' Update Sherkat_Tbl with Sherkat_ID
    ''' </summary>
    Public Sub Sub_Sherkat_Tbl_Update_With_Sherkat_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Sherkat_Tbl SET Nahiye_ID=@Nahiye_ID,Sherkat_Title = @Sherkat_Title " & _
                              "WHERE Sherkat_ID=@Sherkat_ID"
            ' Parameters are bound by name, so their order here need not follow the placeholder
            ' order in the SQL.
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
            Cmd.Parameters.Add("@Sherkat_Title", SqlDbType.NVarChar, 100).Value = Sherkat_Title
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub


    ''' <summary>
    ''' SELECT ALL FROM Profile_Tbl
    ''' </summary>
    Public Function Fun_Profile_Tbl_Select_ALL(ByVal Sherkat_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Selects the profiles that reference the company given as the argument. An empty
            ' table means the company has no profiles.
            Cmd.CommandText = "Select * from Profile_Tbl where Sherkat_ID = @Sherkat_ID"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            Return Dt
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' DELETE FROM Sherkat_Tbl WITH Sherkat_ID
    ''' </summary>
    Public Sub Sub_Sherkat_Tbl_Delete_With_Sherkat_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Uses the Sherkat_ID property. A value with no matching row deletes nothing and
            ' raises no error.
            Cmd.CommandText = "DELETE FROM Sherkat_Tbl WHERE Sherkat_ID=@Sherkat_ID"
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()
        Catch ex As Exception
            ' If Open itself failed, the state is not Open, so the close is skipped.
            If Con.State = ConnectionState.Open Then Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Sub
#End Region

End Class
