' Reads and writes rows of Nahiye_Tbl in SQL Server, where each row holds a Nahiye_ID, a
' Mantaghe_ID and a Nahiye_Title. For the insert, update and delete methods, callers set the three
' properties first, and those methods read them as parameters. The select methods take their
' filter as an argument and return a filled DataTable. Every method opens the one connection this
' instance holds, runs a fresh command and closes the connection again, so calls on one instance
' must not overlap. Failures reach the caller as a new Exception whose message is the Visual Basic
' error number.
Imports System.Data.SqlClient
Public Class ClsNahiye_Tbl
    ''' <summary>
    ''' All methods share this per-instance connection and open it at their start.
    ''' SqlConnection.Open throws if the connection is already open, so closing it on every path
    ''' keeps the next call working.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    Private _Mantaghe_ID As Integer
    Private _Nahiye_Title As String
    Private _Nahiye_ID As Integer

    Public Property Nahiye_ID() As Integer
        Get
            Return _Nahiye_ID
        End Get
        Set(ByVal value As Integer)
            _Nahiye_ID = value
        End Set
    End Property

    Public Property Mantaghe_ID() As Integer
        Get
            Return _Mantaghe_ID
        End Get
        Set(ByVal value As Integer)
            _Mantaghe_ID = value
        End Set
    End Property

    Public Property Nahiye_Title() As String
        Get
            Return _Nahiye_Title
        End Get
        Set(ByVal value As String)
            _Nahiye_Title = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nahiye_ID and Nahiye_Title for the rows whose Mantaghe_ID equals the argument, not
    ''' the Mantaghe_ID property. A Mantaghe_ID with no rows gives an empty table rather than an
    ''' error.
    ''' </summary>
    Public Function Fun_Nahiye_Tbl_Select_ALL(ByVal Mantaghe_ID As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "select Nahiye_ID,Nahiye_Title from Nahiye_Tbl where Mantaghe_ID=@Mantaghe_ID"

            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill leaves the connection open because it was already open when Fill ran, so the
            ' explicit close below is still needed.
            Adap.Fill(dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return dt
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Lists each Nahiye with its Mantaghe_ID and Mantaghe_Title. The inner join leaves out any
    ''' Nahiye whose Mantaghe_ID has no Mantaghe_Tbl row.
    ''' </summary>
    Public Function Fun_Nahiye_Tbl_Select_ALL() As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT dbo.Nahiye_Tbl.Nahiye_ID, dbo.Nahiye_Tbl.Nahiye_Title, dbo.Mantaghe_Tbl.Mantaghe_ID, dbo.Mantaghe_Tbl.Mantaghe_Title" _
                              & " FROM dbo.Mantaghe_Tbl INNER JOIN dbo.Nahiye_Tbl ON dbo.Mantaghe_Tbl.Mantaghe_ID = dbo.Nahiye_Tbl.Mantaghe_ID"
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try

    End Function

    ''' <summary>
    ''' Sends Nahiye_Title and Mantaghe_ID to the Nahiye_Tbl_Insert procedure and does not pass
    ''' Nahiye_ID. The 50-character parameter size cuts longer titles.
    ''' </summary>
    Public Sub Sub_Nahiye_Tbl_Insert()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Nahiye_Tbl_Insert"
            Cmd.Parameters.Add("@Nahiye_Title", SqlDbType.NVarChar, 50).Value = Nahiye_Title
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites Mantaghe_ID and Nahiye_Title of the row picked by the Nahiye_ID property, so all
    ''' three properties must be set first. A Nahiye_ID that matches no row changes nothing and
    ''' raises no error.
    ''' </summary>
    Public Sub Sub_Nahiye_Tbl_Update_With_Nahiye_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Nahiye_Tbl SET Mantaghe_ID=@Mantaghe_ID,Nahiye_Title = @Nahiye_Title WHERE Nahiye_ID=@Nahiye_ID"
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Nahiye_Title", SqlDbType.NVarChar, 50).Value = Nahiye_Title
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
    ''' Passes the argument, which shadows the Nahiye_ID property, to the
    ''' Select_all_sherkat_filter_by_Nahiye procedure and returns whatever rows that procedure
    ''' yields.
    ''' </summary>
    Public Function Fun_Sherkat_Tbl_Select_ALL(ByVal Nahiye_ID As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Select_all_sherkat_filter_by_Nahiye"
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(dt)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return dt
        Catch ex As Exception
            Con.Close()
            Throw New Exception(Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row whose Nahiye_ID equals the property; if no row matches, nothing happens and
    ''' no error is raised.
    ''' </summary>
    Public Sub Sub_Nahiye_Tbl_Delete_With_Nahiye_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Nahiye_Tbl WHERE Nahiye_ID=@Nahiye_ID"
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Sub
End Class
