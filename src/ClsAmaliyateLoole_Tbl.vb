Imports System.Data.SqlClient
Public Class ClsAmaliyateLoole_Tbl

    Private Con As SqlConnection
    Private Cmd As SqlCommand
    Private Adap As SqlDataAdapter

    Public Sub New()

        Con = New SqlConnection(ClsConnectionString.MyConnection)
        Cmd = New SqlCommand()
        Adap = New SqlDataAdapter()

    End Sub

    Private _AmaliyatLoole_ID As Integer
    Public Property AmaliyatLoole_ID() As Integer
        Get
            Return _AmaliyatLoole_ID
        End Get
        Set(ByVal value As Integer)
            _AmaliyatLoole_ID = value
        End Set
    End Property


    Private _AmaliyatLoole_Title As String
    Public Property AmaliyatLoole_Title() As String
        Set(ByVal value As String)
            _AmaliyatLoole_Title = value
        End Set
        Get
            Return _AmaliyatLoole_Title
        End Get
    End Property

    Private _Code_Hamahangsazi As String
    Public Property Code_Hamahangsazi() As String
        Set(ByVal value As String)
            _Code_Hamahangsazi = value
        End Set
        Get
            Return _Code_Hamahangsazi
        End Get
    End Property


    Public Function Fun_AmaliyatLoole_Tbl_Select_ALL() As DataTable
        Dim DT As New DataTable()
        Try

            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM AmaliyatLoole_Tbl"
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return DT
        Catch
            Throw New Exception(Err.Number())
        End Try

    End Function

    Public Function Fun_AmaliyatLoole_Tbl_Select_By_AmaliyatLoole_ID() As DataTable
        Dim DT As New DataTable()
        Try

            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM AmaliyatLoole_Tbl WHERE AmaliyatLoole_ID=@AmaliyatLoole_ID"
            Cmd.Parameters.Add("@AmaliyatLoole_ID", SqlDbType.BigInt).Value = AmaliyatLoole_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return DT
        Catch
            Throw New Exception(Err.Number())
        End Try


    End Function

    Public Sub Sub_AmaliyatLoole_Tbl_Insert()

        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "AmaliyatLoole_Tbl_Insert"
            Cmd.Parameters.Add("@AmaliyatLoole_Title", SqlDbType.NVarChar, 50).Value = AmaliyatLoole_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try

    End Sub

    Public Sub Sub_AmaliyatLoole_Tbl_Update_With_AmaliyatLoole_ID()
        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE AmaliyatLoole_Tbl SET AmaliyatLoole_Title=@AmaliyatLoole_Title,Code_Hamahangsazi=@Code_Hamahangsazi WHERE AmaliyatLoole_ID=@AmaliyatLoole_ID"
            Cmd.Parameters.Add("@AmaliyatLoole_ID", SqlDbType.BigInt).Value = AmaliyatLoole_ID
            Cmd.Parameters.Add("@AmaliyatLoole_Title", SqlDbType.NVarChar, 50).Value = AmaliyatLoole_Title
            Cmd.Parameters.Add("@Code_Hamahangsazi", SqlDbType.NVarChar, 50).Value = Code_Hamahangsazi
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If

        Catch
            Throw New Exception(Err.Number())

        End Try
    End Sub


    Public Sub Sub_AmaliyatLoole_Tbl_Delete_With_AmaliyatLoole_ID()

        Try

            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM AmaliyatLoole_Tbl WHERE AmaliyatLoole_ID=@AmaliyatLoole_ID"
            Cmd.Parameters.Add("@AmaliyatLoole_ID", SqlDbType.BigInt).Value = AmaliyatLoole_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try

    End Sub

End Class
