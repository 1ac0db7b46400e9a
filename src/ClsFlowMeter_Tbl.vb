''' <summary>
''' Keeps one FlowMeter_Tbl row's values in four properties and moves them to and from SQL Server.
''' One method returns all rows as a DataTable, and the insert, update and delete methods read the
''' properties as command parameters. The caller sets FlowMeter_ID, FlowMeter_Name, FlowMeter_PM and
''' FlowMeter_Web as needed, then calls a method. Each method opens the instance's connection, runs
''' one command, and closes the connection in a Finally block whether or not the command succeeded.
''' Any failure is rethrown as a new Exception whose message is Err.Number.
''' </summary>
Public Class ClsFlowMeter_Tbl
    ''' <summary>
    ''' Each instance has its own connection, opened at the start of each method; an overlapping
    ''' call on the same instance would find it already open and fail.
    ''' </summary>
    Dim Con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
    Dim Cmd As New SqlClient.SqlCommand
    Dim Adap As New SqlClient.SqlDataAdapter

    Private _FlowMeter_ID As Integer
    Public Property FlowMeter_ID() As Integer
        Get
            Return _FlowMeter_ID
        End Get
        Set(ByVal Value As Integer)
            _FlowMeter_ID = Value
        End Set
    End Property

    Private _FlowMeter_Name As String
    Public Property FlowMeter_Name() As String
        Get
            Return _FlowMeter_Name
        End Get
        Set(ByVal Value As String)
            _FlowMeter_Name = Value
        End Set
    End Property

    Private _FlowMeter_PM As String
    Public Property FlowMeter_PM() As String
        Get
            Return _FlowMeter_PM
        End Get
        Set(ByVal Value As String)
            _FlowMeter_PM = Value
        End Set
    End Property

    Private _FlowMeter_Web As String
    Public Property FlowMeter_Web() As String
        Get
            Return _FlowMeter_Web
        End Get
        Set(ByVal Value As String)
            _FlowMeter_Web = Value
        End Set
    End Property

#Region "Function and Sub for Select Insert Update Delete With Default Key"

    ''' <summary>
    ''' Uses the Cmd field as it stands rather than creating a new command, then returns every
    ''' FlowMeter_Tbl row; if there are none, the result is an empty table.
    ''' </summary>
    Public Function Fun_FlowMeter_Tbl_Select_ALL() As DataTable
        Dim DTable_Fun_FlowMeter_Tbl_Select_ALL As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "select * from FlowMeter_Tbl"
     
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DTable_Fun_FlowMeter_Tbl_Select_ALL)
            ' The connection is closed here and again in Finally. The state check makes the second
            ' close a no-op when this one ran, and Finally covers the paths where an exception
            ' skipped this one.
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return (DTable_Fun_FlowMeter_Tbl_Select_ALL)
        Catch ex As Exception
            Throw New Exception(Err.Number)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function
   
    ''' <summary>
    ''' Unlike the update, the insert sends FlowMeter_ID, so the caller must set it along with the
    ''' three text properties before FlowMeter_Tbl_Insert is called.
    ''' </summary>
    Public Sub Sub_FlowMeter_Tbl_Insert()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "FlowMeter_Tbl_Insert"
            Cmd.Parameters.Add("@FlowMeter_Name", SqlDbType.NVarChar, 50).Value = FlowMeter_Name
            Cmd.Parameters.Add("@FlowMeter_ID", SqlDbType.BigInt).Value = FlowMeter_ID
            Cmd.Parameters.Add("@FlowMeter_PM", SqlDbType.NVarChar, 50).Value = FlowMeter_PM
            Cmd.Parameters.Add("@FlowMeter_Web", SqlDbType.NVarChar, 50).Value = FlowMeter_Web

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
    ''' Matches on FlowMeter_ID and overwrites name, PM and Web; an ID with no row updates nothing
    ''' and raises no error.
    ''' </summary>
    Public Sub Sub_FlowMeter_Tbl_Update_With_FlowMeter_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE FlowMeter_Tbl SET FlowMeter_Name=@FlowMeter_Name,FlowMeter_PM=@FlowMeter_PM,FlowMeter_Web=@FlowMeter_Web WHERE FlowMeter_ID=@FlowMeter_ID"
            Cmd.Parameters.Add("@FlowMeter_ID", SqlDbType.BigInt).Value = FlowMeter_ID
            Cmd.Parameters.Add("@FlowMeter_Name", SqlDbType.NVarChar, 50).Value = FlowMeter_Name
            Cmd.Parameters.Add("@FlowMeter_PM", SqlDbType.NVarChar, 50).Value = FlowMeter_PM
            Cmd.Parameters.Add("@FlowMeter_Web", SqlDbType.NVarChar, 50).Value = FlowMeter_Web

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
    ''' Deletes the row whose key equals the FlowMeter_ID property; zero matches is not reported.
    ''' </summary>
    Public Sub Sub_FlowMeter_Tbl_Delete_With_FlowMeter_ID()
        Try
            Cmd = New SqlClient.SqlCommand 'Notess
            Con.Open()

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM FlowMeter_Tbl WHERE FlowMeter_ID=@FlowMeter_ID"
            Cmd.Parameters.Add("@FlowMeter_ID", SqlDbType.BigInt).Value = FlowMeter_ID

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

#End Region

End Class
