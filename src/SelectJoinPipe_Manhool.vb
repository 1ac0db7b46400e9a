Imports System.Data.SqlClient
''' <summary>
''' Pipe to manhole join (JoinPipe_Manhool). OBJECTID is the pipe's L_ID on the map, and
''' PMcode_Ebteda / PMCode_Enteha are the PM codes of its start and end manholes. Both selects
''' return the columns OBJECTID, PMcode_Ebteda, PMCode_Enteha and L_ID (the same value as
''' OBJECTID). The connection, command and adapter are shared per instance.
''' </summary>
Public Class SelectJoinPipe_Manhool
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    Private _OBJECTID As Long
    Private _PMcode_Ebteda As String
    Private _PMCode_Enteha As String

    Public Property OBJECTID() As Long
        Get
            Return _OBJECTID
        End Get
        Set(ByVal value As Long)
            _OBJECTID = value
        End Set
    End Property

    Public Property PMcode_Ebteda() As String
        Get
            Return _PMcode_Ebteda
        End Get
        Set(ByVal value As String)
            _PMcode_Ebteda = value
        End Set
    End Property

    Public Property PMCode_Enteha() As String
        Get
            Return _PMCode_Enteha
        End Get
        Set(ByVal value As String)
            _PMCode_Enteha = value
        End Set
    End Property

    ''' <summary>
    ''' The join row of the pipe whose L_ID is in OBJECTID. No row gives an empty table.
    ''' </summary>
    Public Function Fun_JoinPipe_Manhool_Select_By_OBJECTID() As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT OBJECTID, PMcode_Ebteda, PMCode_Enteha, OBJECTID AS L_ID FROM JoinPipe_Manhool WHERE OBJECTID=@OBJECTID"
            Cmd.Parameters.Add("@OBJECTID", SqlDbType.BigInt).Value = OBJECTID
            Adap.SelectCommand = Cmd
            Adap.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The pipe between the manholes PMcode_Ebteda and PMCode_Enteha. The pair is matched in
    ''' either direction, so codes typed end first still find the pipe; the row gives the codes
    ''' in their stored order. No row gives an empty table.
    ''' </summary>
    Public Function Fun_JoinPipe_Manhool_Select_By_CodePM() As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT OBJECTID, PMcode_Ebteda, PMCode_Enteha, OBJECTID AS L_ID FROM JoinPipe_Manhool" _
                              & " WHERE (PMcode_Ebteda=@PMcode_Ebteda AND PMCode_Enteha=@PMCode_Enteha) OR (PMcode_Ebteda=@PMCode_Enteha AND PMCode_Enteha=@PMcode_Ebteda)"
            Cmd.Parameters.Add("@PMcode_Ebteda", SqlDbType.NVarChar, 50).Value = If(PMcode_Ebteda Is Nothing, String.Empty, PMcode_Ebteda)
            Cmd.Parameters.Add("@PMCode_Enteha", SqlDbType.NVarChar, 50).Value = If(PMCode_Enteha Is Nothing, String.Empty, PMCode_Enteha)
            Adap.SelectCommand = Cmd
            Adap.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
        Return dt
    End Function
End Class
