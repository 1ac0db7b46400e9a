Imports System.Data.SqlClient
Public Class ClsAL_Tbl

   Private Con As SqlConnection
    Private Cmd As SqlCommand
    Private Adap As SqlDataAdapter

    Public Sub New()

        Con = New SqlConnection(ClsConnectionString.MyConnection)
        Cmd = New SqlCommand()
        Adap = New SqlDataAdapter()
    End Sub

    Private _AL_id As Integer
    Public Property AL_id() As Integer
        Set(ByVal value As Integer)
            _AL_id = value
        End Set
        Get
            Return _AL_id
        End Get
    End Property

    Private _Title As String
    Public Property Title() As String
        Set(ByVal value As String)
            _Title = value
        End Set
        Get
            Return _Title
        End Get
    End Property

    Private _View_data As Boolean
    Public Property View_data() As Boolean
        Set(ByVal value As Boolean)
            _View_data = value
        End Set
        Get
            Return _View_data
        End Get
    End Property

    Private _Insert_data As Boolean
    Public Property Insert_data() As Boolean
        Set(ByVal value As Boolean)
            _Insert_data = value
        End Set
        Get
            Return _Insert_data
        End Get
    End Property

    Private _Update_data As Boolean
    Public Property Update_data() As Boolean
        Set(ByVal value As Boolean)
            _Update_data = value
        End Set
        Get
            Return _Update_data
        End Get
    End Property

    Private _Delete_data As Boolean
    Public Property Delete_data() As Boolean
        Set(ByVal value As Boolean)
            _Delete_data = value
        End Set
        Get
            Return _Delete_data
        End Get
    End Property

    Private _Profile_ID As Integer
    Public Property Profile_ID() As Integer
        Set(ByVal value As Integer)
            _Profile_ID = value
        End Set
        Get
            Return _Profile_ID
        End Get
    End Property

    Private _Role_ID As Integer
    Public Property Role_ID() As Integer
        Set(ByVal value As Integer)
            _Role_ID = value
        End Set
        Get
            Return _Role_ID
        End Get
    End Property

    Private _Froms_id As Integer
    Public Property Froms_id() As Integer
        Set(ByVal value As Integer)
            _Froms_id = value
        End Set
        Get
            Return _Froms_id
        End Get
    End Property

    Public Function Fun_AL_Tbl_Select_ALL() As DataTable
        Dim DT As New DataTable()
        Try

            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "AL_TBL_Select_all"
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

    Public Function Fun_AL_Tbl_show_this_Profile_ID_permision(Profile_ID As Integer) As DataTable
        Dim DT As New DataTable()
        Try

            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "AL_For_role"
            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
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


    Public Function Fun_AL_Tbl_show_Default_Accesslevel_Role_ID_permision(Role_id As Integer) As DataTable
        Dim DT As New DataTable()
        Try

            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Default_AL_For_role"
            Cmd.Parameters.Add("@Role_id", SqlDbType.BigInt).Value = Role_id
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

    Public Function Fun_AL_Tbl_Select_By_AL_ID() As DataTable
        Dim DT As New DataTable()
        Try

            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM AL_Tbl WHERE AL_ID=@AL_ID"

            Cmd.Parameters.Add("@AL_ID", SqlDbType.BigInt).Value = AL_id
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

    Public Sub Sub_AL_Tbl_Insert()

        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "insert into AL_Tbl (View_data,Insert_data,Update_data,Delete_data,Profile_ID,Froms_id) values (@View_data,@Insert_data,@Update_data,@Delete_data,@Profile_ID,@Froms_id)"
            Cmd.Parameters.Add("@View_data", SqlDbType.Bit).Value = View_data
            Cmd.Parameters.Add("@Insert_data", SqlDbType.Bit).Value = Insert_data
            Cmd.Parameters.Add("@Update_data", SqlDbType.Bit).Value = Update_data
            Cmd.Parameters.Add("@Delete_data", SqlDbType.Bit).Value = Delete_data
            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            Cmd.Parameters.Add("@Froms_id", SqlDbType.BigInt).Value = Froms_id

            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try

    End Sub

    Public Sub Sub_AL_Tbl_Update_With_AL_ID()
        Dim DT As New DataTable()
        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE AL_Tbl SET View_data=@View_data,Insert_data=@Insert_data,Update_data=@Update_data,Delete_data=@Delete_data WHERE AL_ID=@AL_ID"
            Cmd.Parameters.Add("@AL_ID", SqlDbType.BigInt).Value = AL_id
            Cmd.Parameters.Add("@Title", SqlDbType.NVarChar, 50).Value = Title
            Cmd.Parameters.Add("@View_data", SqlDbType.Bit).Value = View_data
            Cmd.Parameters.Add("@Insert_data", SqlDbType.Bit).Value = Insert_data
            Cmd.Parameters.Add("@Update_data", SqlDbType.Bit).Value = Update_data
            Cmd.Parameters.Add("@Delete_data", SqlDbType.Bit).Value = Delete_data
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If

        Catch
            Throw New Exception(Err.Number())

        End Try



    End Sub

    Public Sub Sub_AL_Tbl_Delete_With_AL_ID()

        Try

            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM AL_Tbl WHERE AL_ID=@AL_ID"

            Cmd.Parameters.Add("@AL_ID", SqlDbType.BigInt).Value = AL_id
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try


    End Sub

    Public Sub Sub_AL_Tbl_Delete_With_Role_id()
        Try

            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM AL_Tbl WHERE Profile_ID=@Profile_ID"

            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try
    End Sub
    ''' <summary>The rights of a role template (Role_ID), apart from the profiles' rights.</summary>
    Public Sub Sub_Role_AL_Tbl_Delete()
        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM AL_Tbl WHERE Role_ID=@Role_ID"
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_ID
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try
    End Sub

    Public Sub Sub_Role_AL_Tbl_Insert()
        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "insert into AL_Tbl (View_data,Insert_data,Update_data,Delete_data,Role_ID,Froms_id) values (@View_data,@Insert_data,@Update_data,@Delete_data,@Role_ID,@Froms_id)"
            Cmd.Parameters.Add("@View_data", SqlDbType.Bit).Value = View_data
            Cmd.Parameters.Add("@Insert_data", SqlDbType.Bit).Value = Insert_data
            Cmd.Parameters.Add("@Update_data", SqlDbType.Bit).Value = Update_data
            Cmd.Parameters.Add("@Delete_data", SqlDbType.Bit).Value = Delete_data
            Cmd.Parameters.Add("@Role_ID", SqlDbType.BigInt).Value = Role_ID
            Cmd.Parameters.Add("@Froms_id", SqlDbType.BigInt).Value = Froms_id
            Cmd.ExecuteNonQuery()
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        Catch
            Throw New Exception(Err.Number())
        End Try
    End Sub

    Public Function Sub_AL_Tbl_select_AL_used_in_personal_tbl() As DataTable
        Dim DT As New DataTable()
        Try
            Cmd = New SqlCommand()
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT 9 FROM Personal_AL_Tbl WHERE AL_ID=@AL_ID"
            Cmd.Parameters.Add("@AL_ID", SqlDbType.BigInt).Value = AL_id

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
End Class
