' Keeps one tag record's values in properties and moves them to and from Vista_Tag_Tbl. Inserts go
' through a stored procedure, while the update and the select are plain SQL keyed on PM_Code.
' Callers set the properties first, and only those values are sent. Every method shares the
' connection and adapter created with the instance, builds a fresh command, opens the connection
' and closes it again in Finally. Any failure is rethrown as a new exception whose message is only
' the Err.Number text.
Imports System.Data
Imports System.Data.SqlClient
Public Class ClsTagDef
    ''' <summary>
    ''' One connection serves every call on this instance, so two calls must not overlap: opening a
    ''' connection that is already open throws.
    ''' </summary>
    Dim Con As New System.Data.SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter


#Region "Fields"

    Private _Vista_Tag_ID As Integer
    Private _Vista_Tag As String
    Private _PM_Code As String
    Private _Manategh_ID As Integer
    Private _Navahi_ID As Integer
    Private _Vista_Tag_UHF As String
#End Region

    Public Property Vista_Tag_ID() As Integer
        Get
            Return _Vista_Tag_ID
        End Get
        Set(ByVal value As Integer)
            _Vista_Tag_ID = value
        End Set
    End Property

    Public Property Vista_Tag() As String
        Get
            Return _Vista_Tag
        End Get
        Set(ByVal value As String)
            _Vista_Tag = value
        End Set
    End Property
    Public Property PM_Code() As String
        Get
            Return _PM_Code
        End Get
        Set(ByVal value As String)
            _PM_Code = value
        End Set
    End Property
    Public Property Navahi_ID() As Integer
        Get
            Return _Navahi_ID
        End Get
        Set(ByVal value As Integer)
            _Navahi_ID = value
        End Set
    End Property
    Public Property Manategh_ID() As Integer
        Get
            Return _Manategh_ID
        End Get
        Set(ByVal value As Integer)
            _Manategh_ID = value
        End Set
    End Property
    Public Property Vista_Tag_UHF() As String
        Get
            Return _Vista_Tag_UHF
        End Get
        Set(ByVal value As String)
            _Vista_Tag_UHF = value
        End Set
    End Property

    Public Sub Sub_vista_tag_Tbl_Insert()

        Try
            ' A new command per call keeps parameters from an earlier call from piling up on the
            ' same object.
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Vista_Tag_tbl_Insert"

            Cmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            ' The Integer properties are sent as BigInt, which widens them without loss.
            Cmd.Parameters.Add("@Manategh_ID", SqlDbType.BigInt).Value = Manategh_ID
            Cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = Navahi_ID
            Cmd.Parameters.Add("@Vista_Tag_UHF", SqlDbType.NVarChar, 50).Value = Vista_Tag_UHF
            Cmd.ExecuteNonQuery()

            ' This early close and the state check in Finally together ensure Close runs at most
            ' once.
            If Con.State = ConnectionState.Open Then Con.Close()

        Catch ex As Exception
            ' The caller gets neither the original exception nor its message, only the error
            ' number as text.
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Sub
    Public Sub Sub_Vista_Tag_Tbl_Update_With_PM()

        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Every row sharing the PM_Code is overwritten. If no row matches, nothing changes and
            ' no error is raised.
            Cmd.CommandText = "UPDATE Vista_Tag_Tbl SET Vista_Tag=@Vista_Tag,Vista_Tag_UHF=@Vista_Tag_UHF,Manategh_ID=@Manategh_ID,Navahi_ID=@Navahi_ID WHERE PM_Code=@PM_Code"

            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Cmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Vista_Tag
            Cmd.Parameters.Add("@Vista_Tag_UHF", SqlDbType.NVarChar, 50).Value = Vista_Tag_UHF
            Cmd.Parameters.Add("@Manategh_ID", SqlDbType.BigInt).Value = Manategh_ID
            Cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = Navahi_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then Con.Close()

        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Sub
    Public Function Fun_Vista_Tag_Tbl() As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            ' Returns all rows for the PM_Code, or an empty table when none match.
            Cmd.CommandText = "SELECT * FROM Vista_Tag_Tbl where PM_Code=@PM_Code"
            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' The connection is already open, so Fill leaves it open, and the closes below still
            ' matter.
            Adap.Fill(dt)
            If Con.State = ConnectionState.Open Then Con.Close()
            ' Returning inside Try still runs Finally before control leaves.
            Return dt
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try
    End Function


End Class
