' Manages personnel accounts in Personal_Tbl: listing them, looking one up, checking whether
' Dastour_Tbl rows name a person, inserting, editing, changing the password and deleting. Row
' values travel through the properties, which the insert, update, password and delete methods
' read. The list methods take their filter as an argument, or for one of them, from
' FrmBazres.Current_Manategh_ID. Some methods build a new command, while others reuse the Cmd
' field and clear its parameters. All of them open and close the same connection, so calls on one
' instance must run one at a time, and errors are rethrown as an Exception holding the Visual
' Basic error number.
Imports System.Data.SqlClient
Public Class ClsPersonal_Tbl
    ''' <summary>
    ''' This is a per-instance connection that every method opens on entry. SqlConnection.Open
    ''' throws on an already open connection, so each path must close it again.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    ''' <summary>
    ''' The list methods and the Dastour check reuse this command as-is, which is why they clear its
    ''' parameters first. The other methods replace it with a new command.
    ''' </summary>
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    ''' <summary>
    ''' This is the key of the row that the lookup, update, password change and delete act on; the
    ''' insert ignores it.
    ''' </summary>
    Private _Personal_ID As Integer
    Private _Sherkat_ID As Integer
    Private _Fname As String
    Private _Lname As String
    Private _Username As String
    Private _Password As String
    Private _PasswordFormat As Integer
    Private _PasswordSalt As String
    Private _Vaziyat As Boolean
    Private _Naghsh As Boolean
    Private _Image_darad As Boolean
    Private _Rahnamaye_ramze_obur As String

    Public Property Personal_ID() As Integer
        Get
            Return _Personal_ID
        End Get
        Set(ByVal value As Integer)
            _Personal_ID = value
        End Set
    End Property

    Public Property Sherkat_ID() As Integer
        Get
            Return _Sherkat_ID
        End Get
        Set(ByVal value As Integer)
            _Sherkat_ID = value
        End Set
    End Property

    Public Property Fname() As String
        Get
            Return _Fname
        End Get
        Set(ByVal value As String)
            _Fname = value
        End Set
    End Property

    Public Property Lname() As String
        Get
            Return _Lname
        End Get
        Set(ByVal value As String)
            _Lname = value
        End Set
    End Property

    Public Property Username() As String
        Get
            Return _Username
        End Get
        Set(ByVal value As String)
            _Username = value
        End Set
    End Property

    Public Property PasswordFormat() As Integer
        Get
            Return _PasswordFormat
        End Get
        Set(ByVal value As Integer)
            _PasswordFormat = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property

    Public Property PasswordSalt() As String
        Get
            Return _PasswordSalt
        End Get
        Set(ByVal value As String)
            _PasswordSalt = value
        End Set
    End Property

    Public Property Vaziyat() As Boolean
        Get
            Return _Vaziyat
        End Get
        Set(ByVal value As Boolean)
            _Vaziyat = value
        End Set
    End Property

    Public Property Naghsh() As Boolean
        Get
            Return _Naghsh
        End Get
        Set(ByVal value As Boolean)
            _Naghsh = value
        End Set
    End Property

    Public Property Image_darad() As Boolean
        Get
            Return _Image_darad
        End Get
        Set(ByVal value As Boolean)
            _Image_darad = value
        End Set
    End Property

    Public Property Rahnamaye_ramze_obur() As String
        Get
            Return _Rahnamaye_ramze_obur
        End Get
        Set(ByVal value As String)
            _Rahnamaye_ramze_obur = value
        End Set
    End Property

    Public Function Fun_Personal_Tbl_Select_ALL() As DataTable
        Dim dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Personal_Tbl_Select_All"
            Cmd.Parameters.Clear()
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
    ''' Lists personnel with account details plus FnameLname, which is Fname, a space and Lname.
    ''' Under SQL Server's default null handling, FnameLname is NULL wherever either name is NULL.
    ''' The branch is chosen by FrmBazres.Current_Manategh_ID.
    ''' </summary>
    Public Function Fun_Personal_Tbl_Select_ALL_2()
        Dim dt As New DataTable
        Try
            Con.Open()
            ' The value is compared literally with 120. Exactly 120 reads all of Personal_Tbl,
            ' while any other value, including 0, takes the filtered join.
            If FrmBazres.Current_Manategh_ID <> 120 Then
                Cmd.CommandType = CommandType.Text
                Cmd.Connection = Con
                ' The RIGHT OUTER JOIN keeps every person, and the IS NULL test keeps those with
                ' no complete profile chain. For example, with a current value of 3: a person with
                ' no Profile_Tbl row gets a null Mantaghe_ID and is listed. A person whose profile
                ' leads to Mantaghe 3 is listed, and one whose profile leads only to Mantaghe 5 is
                ' dropped. A person with two profiles in Mantaghe 3 appears twice.
                Cmd.CommandText = "SELECT " _
                                    & " dbo.Personal_Tbl.Personal_ID, dbo.Personal_Tbl.Fname, dbo.Personal_Tbl.Lname, dbo.Personal_Tbl.Username, dbo.Personal_Tbl.Password, dbo.Personal_Tbl.Vaziyat, dbo.Personal_Tbl.Image_darad," _
                                    & " dbo.Personal_Tbl.Rahnamaye_ramze_obur, dbo.Personal_Tbl.IsLockedOut, dbo.Personal_Tbl.CreateDate, dbo.Personal_Tbl.LastLoginDate, dbo.Personal_Tbl.LastPasswordChangedDate, " _
                                    & "dbo.Personal_Tbl.LastLockoutDate, dbo.Personal_Tbl.FailedPasswordAttemptCount, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS FnameLname" _
                                    & " FROM            dbo.Sherkat_Tbl INNER JOIN" _
                                    & " dbo.Nahiye_Tbl INNER JOIN dbo.Mantaghe_Tbl ON dbo.Nahiye_Tbl.Mantaghe_ID = dbo.Mantaghe_Tbl.Mantaghe_ID INNER JOIN" _
                                    & " dbo.Profile_Tbl ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Profile_Tbl.Nahiye_ID ON dbo.Sherkat_Tbl.Sherkat_ID = dbo.Profile_Tbl.Sherkat_ID RIGHT OUTER JOIN" _
                                    & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID" _
                                    & " WHERE (Mantaghe_Tbl.Mantaghe_ID = @Mantaghe_ID OR Mantaghe_Tbl.Mantaghe_ID IS NULL)"
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID

            Else
                Cmd.CommandType = CommandType.Text
                Cmd.Connection = Con
                ' The vbTab only separates the column list from FROM; the query reads every row of
                ' Personal_Tbl.
                Cmd.CommandText = "SELECT Personal_ID, Fname, Lname, Username, Password, Vaziyat, Image_darad, Rahnamaye_ramze_obur, IsLockedOut, CreateDate, LastLoginDate, LastPasswordChangedDate, " _
                                    & "LastLockoutDate, FailedPasswordAttemptCount, Fname + ' ' + Lname AS FnameLname" _
                                    & vbTab & "FROM            Personal_Tbl"
            End If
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

    Public Function Fun_Personal_Tbl_Select_ALL(ByVal Sherkat_ID As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con
            Cmd.CommandText = "Personal_Tbl_Select_All"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID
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
    ''' Returns the Dastour_ID of each Dastour_Tbl row whose Mojri_Personal_ID is the given person.
    ''' An empty table means no such row names them.
    ''' </summary>
    Public Function Fun_Personal_Tbl_Select_Personal_id_Used_in_Dasuurat_Tbl(ByVal Personal_id As Integer) As DataTable
        Dim dt As New DataTable
        Try
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT Dastour_ID FROM Dastour_Tbl WHERE Mojri_Personal_ID=@Personal_id"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add("@Personal_id", SqlDbType.BigInt).Value = Personal_id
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
    ''' Returns all columns of the rows whose Personal_ID equals the property; an unknown ID yields
    ''' an empty table.
    ''' </summary>
    Public Function Fun_Personal_Tbl_Select_By_Personal_ID() As DataTable
        Dim dt As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "SELECT * FROM Personal_Tbl WHERE Personal_ID=@Personal_ID"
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
    ''' Inserts a new account from the properties without sending Personal_ID. CreateDate comes from
    ''' ClsDif_min.Persianl_now_dateTime, not from a property. The parameter sizes cap the text:
    ''' Fname and Lname at 50, Username at 256, Password at 128 and Rahnamaye_ramze_obur at 100
    ''' characters.
    ''' </summary>
    Public Sub Sub_Personal_Tbl_Insert()
        Dim _pc As Globalization.PersianCalendar = New Globalization.PersianCalendar
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "Insert into Personal_Tbl (Fname,Lname,Username,Password,Vaziyat,Image_darad,Rahnamaye_ramze_obur,CreateDate) " _
                              & "Values(@Fname,@Lname,@Username,@Password,@Vaziyat,@Image_darad,@Rahnamaye_ramze_obur,@CreateDate)"
            Cmd.Parameters.Add("@Fname", SqlDbType.NVarChar, 50).Value = Fname
            Cmd.Parameters.Add("@Lname", SqlDbType.NVarChar, 50).Value = Lname
            Cmd.Parameters.Add("@Username", SqlDbType.NVarChar, 256).Value = Username
            Cmd.Parameters.Add("@Password", SqlDbType.NVarChar, 128).Value = Password
            Cmd.Parameters.Add("@Vaziyat", SqlDbType.Bit).Value = Vaziyat
            Cmd.Parameters.Add("@Naghsh", SqlDbType.Bit).Value = Naghsh
            Cmd.Parameters.Add("@Image_darad", SqlDbType.Bit).Value = Image_darad
            Cmd.Parameters.Add("@Rahnamaye_ramze_obur", SqlDbType.NVarChar, 100).Value = Rahnamaye_ramze_obur
            Cmd.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = ClsDif_min.Persianl_now_dateTime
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
    ''' Edits Fname, Lname, Vaziyat, Image_darad and Rahnamaye_ramze_obur of the row picked by
    ''' Personal_ID. Username and Password are left untouched; Sub_Personal_Tbl_Update_Password
    ''' changes the password.
    ''' </summary>
    Public Sub Sub_Personal_Tbl_Update_With_Personal_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Personal_Tbl SET Fname=@Fname,Lname=@Lname,Vaziyat=@Vaziyat,Image_darad=@Image_darad,Rahnamaye_ramze_obur=@Rahnamaye_ramze_obur WHERE Personal_ID=@Personal_ID"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Fname", SqlDbType.NVarChar, 50).Value = Fname
            Cmd.Parameters.Add("@Lname", SqlDbType.NVarChar, 50).Value = Lname
            Cmd.Parameters.Add("@Vaziyat", SqlDbType.Bit).Value = Vaziyat
            Cmd.Parameters.Add("@Image_darad", SqlDbType.Bit).Value = Image_darad
            Cmd.Parameters.Add("@Rahnamaye_ramze_obur", SqlDbType.NVarChar, 100).Value = Rahnamaye_ramze_obur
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
    ''' The statement changes only Password, matching the row by the Personal_ID property, so both
    ''' properties must be set first.
    ''' </summary>
    Public Sub Sub_Personal_Tbl_Update_Password()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "UPDATE Personal_Tbl SET Password=@Password  WHERE Personal_ID=@Personal_ID"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Username", SqlDbType.NVarChar, 256).Value = Username
            Cmd.Parameters.Add("@Password", SqlDbType.NVarChar, 128).Value = Password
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
    ''' Deletes the row picked by the Personal_ID property.
    ''' Fun_Personal_Tbl_Select_Personal_id_Used_in_Dasuurat_Tbl lists the Dastour_Tbl rows naming
    ''' this person, which a caller can check before deleting.
    ''' </summary>
    Public Sub Sub_Personal_Tbl_Delete_With_Personal_ID()
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con
            Cmd.CommandText = "DELETE FROM Personal_Tbl WHERE Personal_ID=@Personal_ID"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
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
