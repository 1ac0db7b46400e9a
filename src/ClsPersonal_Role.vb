' Reads and writes links between a person and a role in Personal_Role_Tbl. Unlike the row-style
' classes, it holds no row properties, so each method takes its values as arguments. Every method
' opens the instance's shared connection and runs one fresh command. It then closes the connection
' before returning, or rethrows as an Exception carrying the Visual Basic error number.
Imports System.Data.SqlClient
Public Class ClsPersonal_Role
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    ''' <summary>
    ''' Returns whatever the Select_special_personal_role_title procedure yields for the given
    ''' Personal_ID; the procedure decides the columns.
    ''' </summary>
    Public Function Fun_Personal_Role_Tbl_Select__by_Personal_id(ByVal Personal_ID As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Select_special_personal_role_title"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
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
    ''' Adds one row pairing Personal_ID with Role_ID. On failure the catch closes the connection
    ''' only if it is open, then rethrows.
    ''' </summary>
    Public Sub Sub_Personal_Role_Tbl_Insert(ByVal Personal_ID As Integer, ByVal Role_ID As Integer)
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "insert into Personal_Role_Tbl (Personal_ID,Role_id) values (@Personal_ID,@Role_id)"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Role_id", SqlDbType.BigInt).Value = Role_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Throw New Exception(Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites both Personal_ID and Role_ID of the link row picked by Personal_Role_ID, so pass
    ''' the current value for any field that should stay. An unknown Personal_Role_ID updates
    ''' nothing.
    ''' </summary>
    Public Sub Sub_Personal_Role_Tbl_Update_With_Personal_Role_ID(ByVal Personal_Role_ID As Integer, ByVal Personal_ID As Integer, ByVal Role_ID As Integer)
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Personal_Role_Tbl SET Personal_ID=@Personal_ID,Role_ID=@Role_ID WHERE Personal_Role_ID=@Personal_Role_ID"
            Cmd.Parameters.Add("@Personal_Role_ID", SqlDbType.BigInt).Value = Personal_Role_ID
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_ID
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
