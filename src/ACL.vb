Imports System.Data.SqlClient


Public Class ACL

    Public Enum Enum_Command As Byte
        مشاهده = 1
        اضافه
        ویرایش
        حذف
    End Enum


    Public Enum Enum_FormsName As Byte
        تعریف_فعالیت = 1
        ساخت_فرم
        تعریف_کد_مانع
        مشاهده_دستورات
        مناطق
        نواحی
        تعریف_پیمانکاران = 8
        تعریف_کارمندان
        نقش_و_دسترسی
        تبلت_ها
        بارگزاری_فایل_اکسل
        تنظیمات_جی_پی_اس
        تنظیمات_اراف_ای_دی
        تنظیمات_دوربین
        یکسان_سازی
        کار_امروز
        دستور_کار
        دستور_ویژه
        بررسی_صورت_وضعیت
        کنترل_میدانی_صورت_وضعیت
        تاریخچه_منهول
        گزارش_عملیات
        نقشه_پراکندگی
        مجری
        به_روز_رسانی_شناسنامه
        ارزیابی_منهول_ها
    End Enum


    ''' <summary>
    ''' One connection per ACL instance, shared by every method. Each public method opens it and
    ''' closes it in Finally, so nesting one opening method inside another while Con is open would
    ''' make Open throw; the private helpers Get_Profile and Is_Account_lockedOut rely on that by
    ''' working on a connection their caller already opened.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    ''' <summary>
    ''' Shared command and adapter. Each method first replaces Cmd with a fresh SqlCommand so that
    ''' parameters from an earlier call do not carry over, and points the adapter's SelectCommand at
    ''' it before filling.
    ''' </summary>
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    ''' <summary>
    ''' Set by Login from the Personal_ID column of the matched row, and only when both username and
    ''' password match; the column text is converted implicitly to Int32.
    ''' </summary>
    Dim _Currnent_Personal_ID As Int32
    Public Property Currnent_Personal_ID() As Int32
        Get
            Return _Currnent_Personal_ID
        End Get
        Set(ByVal value As Int32)
            _Currnent_Personal_ID = value
        End Set
    End Property

    Dim _Currnent_Profile_ID As Int32
    Public Property Currnent_Profile_ID() As Int32
        Get
            Return _Currnent_Profile_ID
        End Get
        Set(ByVal value As Int32)
            _Currnent_Profile_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Neither this property nor Currnent_Nahiye_ID is read or written by any method of this class;
    ''' they keep whatever the caller stores.
    ''' </summary>
    Dim _Currnent_Mantaghe_ID As Int32
    Public Property Currnent_Mantaghe_ID() As Int32
        Get
            Return _Currnent_Mantaghe_ID
        End Get
        Set(ByVal value As Int32)
            _Currnent_Mantaghe_ID = value
        End Set
    End Property

    Dim _Currnent_Nahiye_ID As Int32

    Public Property Currnent_Nahiye_ID() As Int32
        Get
            Return _Currnent_Nahiye_ID
        End Get
        Set(ByVal value As Int32)
            _Currnent_Nahiye_ID = value
        End Set
    End Property


    ''' <summary>
    ''' Username and Password are the inputs Login checks. A Nothing Username is sent to SQL as an
    ''' empty string, and the in-code row check compares both values exactly as they were set.
    ''' </summary>
    Dim _Username As String
    Public Property Username() As String
        Get
            Return _Username
        End Get
        Set(ByVal value As String)
            _Username = value
        End Set
    End Property

    Dim _Password As String
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property

    ''' <summary>
    ''' Set by Get_Profile during a successful Login: False when the user has exactly one profile
    ''' row, True when there are several.
    ''' </summary>
    Dim _Go_SwitchPage As Boolean = False
    Public Property Go_SwitchPage() As Boolean
        Get
            Return _Go_SwitchPage
        End Get
        Set(ByVal value As Boolean)
            _Go_SwitchPage = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True and is changed only by Login after the credentials match, so after a wrong
    ''' username or password it still reads True rather than reflecting the account.
    ''' </summary>
    Dim _Is_Active_by_admin As Boolean = True
    Public Property Is_Active_by_admin() As Boolean
        Get
            Return _Is_Active_by_admin
        End Get
        Set(ByVal value As Boolean)
            _Is_Active_by_admin = value
        End Set
    End Property

    ''' <summary>
    ''' A new instance starts False. Login sets it from the matched row, and Is_Account_lockedOut
    ''' sets it True when a failed attempt locks the account.
    ''' </summary>
    Dim _IsLockedOut As Boolean = False
    Public Property IsLockedOut() As Boolean
        Get
            Return _IsLockedOut
        End Get
        Set(ByVal value As Boolean)
            _IsLockedOut = value
        End Set
    End Property

    ''' <summary>
    ''' Set by Get_Profile: True when the person has at least one profile row, False when there is
    ''' none.
    ''' </summary>
    Dim _Has_Access_Level As Boolean = False
    Public Property Has_Access_Level() As Boolean
        Get
            Return _Has_Access_Level
        End Get
        Set(ByVal value As Boolean)
            _Has_Access_Level = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the user-facing reason for the latest failure. Successful paths do not clear it, so a
    ''' reused instance can still show an older message.
    ''' </summary>
    Dim _Message As String
    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property

    ''' <summary>
    ''' Public trace that Login and Is_Account_lockedOut append to, one line per step. It is never
    ''' reset, so repeated logins on one instance keep adding to it. Passwords are written only as
    ''' asterisks.
    ''' </summary>
    Public log As String
    ''' <summary>
    ''' Asks stored procedure Allow_mo_to_do whether the current profile may perform Command on the
    ''' given form; access counts as granted when the procedure returns at least one row. On any
    ''' exception a message box is shown and the function ends without a Return, so it yields the
    ''' Boolean default False.
    ''' </summary>
    Function Allow_Me_to_do(ByVal FormName_id As Enum_FormsName, ByVal Command As Enum_Command) As Boolean
        Dim db As New ClsAL_Tbl
        Dim DT As New DataTable

        Dim allow As Boolean
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con

            Cmd.CommandText = "Allow_mo_to_do"

            Cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Me.Currnent_Profile_ID
            Cmd.Parameters.Add("@Froms_id", SqlDbType.BigInt).Value = FormName_id

            ' All four flags start as null. The Select below replaces only the one chosen by
            ' Command with 1, so the procedure receives exactly one flag set and three left null.
            Cmd.Parameters.Add("@View_data", SqlDbType.Bit).Value = DBNull.Value
            Cmd.Parameters.Add("@Insert_data", SqlDbType.Bit).Value = DBNull.Value
            Cmd.Parameters.Add("@Update_data", SqlDbType.Bit).Value = DBNull.Value
            Cmd.Parameters.Add("@Delete_data", SqlDbType.Bit).Value = DBNull.Value

            ' A Command value outside 1 to 4 matches no case, so the procedure runs with all four
            ' flags null.
            Select Case Command
                Case Enum_Command.مشاهده
                    Cmd.Parameters.RemoveAt("@View_data")
                    Cmd.Parameters.Add("@View_data", SqlDbType.Bit).Value = 1
                Case Enum_Command.اضافه
                    Cmd.Parameters.RemoveAt("@Insert_data")
                    Cmd.Parameters.Add("@Insert_data", SqlDbType.Bit).Value = 1
                Case Enum_Command.ویرایش
                    Cmd.Parameters.RemoveAt("@Update_data")
                    Cmd.Parameters.Add("@Update_data", SqlDbType.Bit).Value = 1
                Case Enum_Command.حذف
                    Cmd.Parameters.RemoveAt("@Delete_data")
                    Cmd.Parameters.Add("@Delete_data", SqlDbType.Bit).Value = 1
            End Select

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            ' Example: Currnent_Profile_ID 5 asking to view the form with value 1 gives True when
            ' the procedure returns one or more rows, and False when it returns none.
            If DT.Rows.Count > 0 Then
                allow = True
                Return allow
            Else
                allow = False
                Return allow
            End If

        Catch ex As Exception

            MsgBox("بروز مشکل هنگام نمایش نقش ها ", 48, "نقش ها")

        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Looks up rows by Username, then checks username and password in code for each row. On the
    ''' first full match it records the person id, rejects inactive or locked accounts, requires at
    ''' least one profile through Get_Profile and then writes the login date. It returns True only
    ''' on that last path; any exception returns False, and Message holds the reason for the other
    ''' failures.
    ''' </summary>
    Function Login() As Boolean
        Dim DT As New DataTable
        Dim b As Boolean = False
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "select * from personal_Tbl where Username=@Username"
            Cmd.Parameters.Add("@Username", SqlDbType.NVarChar).Value = If(Username Is Nothing, String.Empty, Username)


            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            log &= "fill DT" & vbNewLine

            If DT.Rows.Count > 0 Then
                log &= "DT > 0 == TRUE" & vbNewLine

                For i = 0 To DT.Rows.Count - 1

                    log &= "(DT.Username : " & DT.Rows(i)("Username").ToString & " :: entered username : " & Username & ")" & vbNewLine
                    log &= "(DT.Password : **** :: entered password : ****" & vbNewLine

                    ' Both values are compared as plain strings. A row whose username matches but
                    ' whose password does not is skipped here, and the failed attempt is counted
                    ' afterwards by Is_Account_lockedOut.
                    If DT.Rows(i)("Username").ToString = Username And DT.Rows(i)("Password").ToString = Password Then
                        log &= "username and passwork : ok" & vbNewLine
                        b = True

                        Currnent_Personal_ID = DT.Rows(i)("Personal_ID").ToString

                        ' Both account checks run before the early return below; when an account
                        ' is both inactive and locked, Message ends up with the lockout text
                        ' because that check runs second.
                        If CBool(DT.Rows(i)("Vaziyat").ToString) Then
                            Is_Active_by_admin = True
                            log &= "Active by Admin : ok" & vbNewLine
                        Else
                            Message = "عضویت شما توسط مدیر فعال نشده است"
                            Is_Active_by_admin = False
                            log &= "Active by Admin : no!!" & vbNewLine
                        End If

                        If Not CBool(DT.Rows(i)("IsLockedOut").ToString) Then
                            IsLockedOut = False
                            log &= "User lockedout : no" & vbNewLine
                        Else
                            Message = "عضویت شما به دلیل اشتباه مکرر در نام کاربری یا کلمه عبور، مسدود شده است"
                            IsLockedOut = True
                            log &= "User lockedout : yes!!" & vbNewLine
                        End If
                        ' Either flag stops the login here, before Get_Profile, so no login date
                        ' is written and the failed attempt counter is not reset.
                        If IsLockedOut Or Not Is_Active_by_admin Then Return False


                        ' Get_Profile never opens Con; it runs on the connection opened at the top
                        ' of Login and closes it in its Finally. That close is what lets
                        ' Update_Login_date open Con again, so these two calls must stay in this
                        ' order.
                        If Get_Profile(DT.Rows(i)("Personal_ID")) = False Then
                            log &= "user has not Accesslevel!!" & vbNewLine
                            Return False
                        Else
                            Update_Login_date(DT.Rows(i)("Personal_ID"))
                            log &= "Update login date" & vbNewLine
                            Return True
                        End If
                    Else
                        log &= "--------" & vbNewLine
                        Continue For

                    End If

                Next

                ' Reached only when no row matched both fields. Is_Account_lockedOut uses the
                ' connection that is still open to record the failure for the row whose username
                ' matched; its return value is ignored, and Login returns False in every case.
                If b = False Then
                    Message = "نام کاربری یا کلمه عبور اشتباه است"
                    Is_Account_lockedOut(DT)
                    Return False

                End If

            Else
                ' No row carries that username: the same message as for a wrong password is set,
                ' and no attempt is counted.
                Message = "نام کاربری یا کلمه عبور اشتباه است"
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every Profile_Tbl row for the person. It uses a local adapter, so the shared Adap
    ''' keeps its previous command; any failure is rethrown as a new Exception with a fixed message.
    ''' </summary>
    Function get_personal_Profile_info_filterby_personla_id(ByVal personl_id As Integer) As DataTable
        Dim DT As New DataTable
        Dim Adap As New SqlDataAdapter
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "select * from Profile_Tbl  where Personal_ID=@Personal_ID"


            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = personl_id

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Called after a successful check. It stores the text returned by ClsDif_min.Create_Date as
    ''' nvarchar of length 10 and resets FailedPasswordAttemptCount to 0, so the lockout counter
    ''' starts again after each good login.
    ''' </summary>
    Private Sub Update_Login_date(ByVal Personal_ID As Integer)
        Dim DT As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "Update Personal_Tbl set LastLoginDate=@LastLoginDate, FailedPasswordAttemptCount=0 where Personal_ID=@Personal_ID"
            Cmd.Parameters.Add("@LastLoginDate", SqlDbType.NVarChar, 10).Value = ClsDif_min.Create_Date()
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Precondition: Con must already be open, because this method does not open it, and it closes
    ''' Con in Finally whatever the outcome. It counts the person's profile rows: 0 means no access
    ''' and sets a message, 1 gives access with Go_SwitchPage False, and 2 or more gives access with
    ''' Go_SwitchPage True.
    ''' </summary>
    Private Function Get_Profile(ByVal Personal_Id As Integer) As Boolean
        Dim b As Boolean = False
        Dim DT As New DataTable
        Try
            Cmd = New SqlCommand
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "SELECT * FROM dbo.Profile_Tbl WHERE dbo.Profile_Tbl.Personal_ID=@Personal_ID"
            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_Id

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)

            If DT.Rows.Count = 0 Then

                Has_Access_Level = False
                Message = "برای عضویت شما سطح دسترسی تعیین نشده است"
                Return False

            ElseIf DT.Rows.Count = 1 Then
                Has_Access_Level = True
                Go_SwitchPage = False
                Return True

            Else
                Has_Access_Level = True
                Go_SwitchPage = True
                Return True
            End If
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Records a failed password for the row whose username matches, using the connection Login
    ''' left open, and closes it in Finally. The stored count goes from 0 to 1 and from 1 to 2; when
    ''' it is already 2, the account is locked instead, so the third consecutive failure since the
    ''' last good login locks it. Returns True when the account is or becomes locked, and False
    ''' otherwise, including when no row matches.
    ''' </summary>
    Private Function Is_Account_lockedOut(DT As DataTable) As Boolean
        Dim FailedPasswordAttemptCount As Integer = 0
        Dim Personal_ID As Integer
        Dim b As Boolean = False
        Try
            For i = 0 To DT.Rows.Count - 1
                If DT.Rows(i)("Username").ToString = Username Then
                    b = True
                    FailedPasswordAttemptCount = DT.Rows(i)("FailedPasswordAttemptCount").ToString
                    Personal_ID = DT.Rows(i)("Personal_ID").ToString

                    ' An account that is already locked is left unchanged: the counter is not
                    ' updated and no new lockout date is written.
                    If CBool(DT.Rows(i)("IsLockedOut").ToString) Then
                        Message = "عضویت شما به دلیل اشتباه مکرر در نام کاربری یا کلمه عبور، مسدود شده است"
                        log &= "user is blocked" & vbNewLine
                        Return True
                    Else
                        If FailedPasswordAttemptCount < 2 Then
                            FailedPasswordAttemptCount += 1

                            Cmd = New SqlCommand
                            Cmd.CommandType = CommandType.Text
                            Cmd.Connection = Con
                            Cmd.CommandText = "Update Personal_Tbl set FailedPasswordAttemptCount=@FailedPasswordAttemptCount WHERE Personal_ID=@Personal_ID"
                            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
                            Cmd.Parameters.Add("@FailedPasswordAttemptCount", SqlDbType.Int).Value = FailedPasswordAttemptCount
                            Cmd.ExecuteNonQuery()
                            log &= "password faild + 1 :: " & FailedPasswordAttemptCount & vbNewLine
                            Return False
                        Else
                            FailedPasswordAttemptCount = 0
                            Message = "عضویت شما به دلیل اشتباه مکرر در نام کاربری یا کلمه عبور، مسدود شده است"
                            IsLockedOut = True
                            Cmd = New SqlCommand
                            Cmd.CommandType = CommandType.Text
                            Cmd.Connection = Con
                            ' Locking writes IsLockedOut and LastLockoutDate but leaves the stored
                            ' counter at its current value; only Update_Login_date resets it.
                            Cmd.CommandText = "Update Personal_Tbl set IsLockedOut=@IsLockedOut,LastLockoutDate=@LastLockoutDate WHERE Personal_ID=@Personal_ID"
                            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
                            Cmd.Parameters.Add("@IsLockedOut", SqlDbType.Bit).Value = True
                            Cmd.Parameters.Add("@LastLockoutDate", SqlDbType.NVarChar).Value = ClsDif_min.Create_Date()
                            Cmd.ExecuteNonQuery()
                            log &= "user blocking for faild password > 3" & vbNewLine
                            Return True
                        End If
                    End If


                Else
                    Continue For
                End If

            Next

            If b = False Then
                Exit Function
            End If

        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Turns a comma-separated id list into a string that holds only integers, so that it can be
    ''' spliced into an IN clause. Each item is trimmed of spaces and single quotes and kept only if
    ''' it parses as Long. Example: "3, '7',x" becomes "3,7". Nothing, or input with no numbers,
    ''' gives "", which leaves the IN list empty and makes the query fail, so callers must pass at
    ''' least one numeric id.
    ''' </summary>
    Private Function To_Safe_ID_List(ByVal IDs As String) As String
        If IDs Is Nothing Then Return ""
        Dim Safe_IDs As New List(Of String)
        For Each Item As String In IDs.Split(","c)
            Dim Value As Long
            If Long.TryParse(Item.Trim().Trim("'"c), Value) Then Safe_IDs.Add(Value.ToString())
        Next
        Return String.Join(",", Safe_IDs)
    End Function

    ''' <summary>
    ''' Returns the rows of stored procedure get_Currrent_Manategh for one person; like
    ''' get_personal_Profile_info_filterby_personla_id, it fills through a local adapter.
    ''' </summary>
    Function Get_Current_Manategh(ByVal Personal_ID As Integer) As DataTable
        Dim DT As New DataTable
        Dim Adap As New SqlDataAdapter
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con

            Cmd.CommandText = "get_Currrent_Manategh"


            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload without a person: same call pattern, but it runs
    ''' get_Currrent_Manategh_without_personal_filter and fills through the shared adapter.
    ''' </summary>
    Function Get_Current_Manategh() As DataTable
        Dim DT As New DataTable
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con

            Cmd.CommandText = "get_Currrent_Manategh_without_personal_filter"

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lists the distinct Nahiye rows reached through the person's profiles, limited to the
    ''' Mantaghe ids in the comma list. That list passes through To_Safe_ID_List before it is
    ''' concatenated into the SQL, while Personal_ID is bound as a parameter.
    ''' </summary>
    Function Get_Current_Navahi(ByVal Personal_ID As Integer, ByVal Mantaghe_ID As String) As DataTable
        Dim DT As New DataTable
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "SELECT DISTINCT Nahiye_Tbl.Nahiye_ID, Nahiye_Tbl.Nahiye_Title " & _
                               vbTab & "FROM            Profile_Tbl INNER JOIN " & _
                               vbTab & "                         Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID INNER JOIN " & _
                               vbTab & "                         Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID " & _
                               vbTab & "WHERE        (Profile_Tbl.Personal_ID = @Personal_ID) AND (Mantaghe_Tbl.Mantaghe_ID IN ( " & To_Safe_ID_List(Mantaghe_ID) & "))"

            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.NVarChar).Value = Mantaghe_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the Nahiye rows of a single Mantaghe. The string argument is bound to a BigInt
    ''' parameter, so it must hold one numeric id, not a comma list.
    ''' </summary>
    Function Get_Current_Navahi_with_Mantaghe(ByVal Mantaghe_ID As String) As DataTable
        Dim DT As New DataTable
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Cmd.CommandText = "SELECT DISTINCT Nahiye_Tbl.Nahiye_ID, Nahiye_Tbl.Nahiye_Title " & _
                               "FROM Nahiye_Tbl " & _
                               vbTab & "WHERE   Mantaghe_ID = @Mantaghe_ID"

            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The three overloads of this name return distinct Sherkat rows with fewer filters each time:
    ''' this one joins the person's profiles and restricts by both id lists, the next drops the
    ''' person, and the last reads Sherkat_Tbl directly by Nahiye id.
    ''' </summary>
    Function Get_Current_Sherkat(ByVal Personal_ID As Integer, ByVal Mantaghe_ID As String, ByVal Nahiye_ID As String) As DataTable
        Dim DT As New DataTable
        Dim Qri$
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con


            ' Qri starts as Nothing, which string concatenation treats as empty, so after this
            ' line it holds only the query text.
            Qri &= "SELECT DISTINCT Sherkat_Tbl.Sherkat_ID, Sherkat_Tbl.Sherkat_Title " & _
                                 "FROM            Profile_Tbl INNER JOIN" & _
                                 "                         Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID INNER JOIN" & _
                                 "                         Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID INNER JOIN" & _
                                 "                         Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID" & _
                                 vbTab & "WHERE        (Profile_Tbl.Personal_ID = @Personal_ID) AND (Mantaghe_Tbl.Mantaghe_ID IN ( " & To_Safe_ID_List(Mantaghe_ID) & ")) AND (Nahiye_Tbl.Nahiye_ID IN ( " & To_Safe_ID_List(Nahiye_ID) & "))"
            Cmd.CommandText = Qri

            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT

        Catch ex As Exception
            ' Errors are rethrown with the original message text, unlike the fixed messages used
            ' by the other methods.
            Throw New Exception(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same joins as the previous overload but without the Personal_ID condition, so it covers
    ''' every profile in the given Mantaghe and Nahiye ids.
    ''' </summary>
    Function Get_Current_Sherkat(ByVal Mantaghe_ID As String, ByVal Nahiye_ID As String) As DataTable
        Dim DT As New DataTable
        Dim Qri$
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Qri &= "SELECT DISTINCT Sherkat_Tbl.Sherkat_ID, Sherkat_Tbl.Sherkat_Title " & _
                                "FROM            Profile_Tbl INNER JOIN" & _
                                "                         Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID INNER JOIN" & _
                                "                         Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID INNER JOIN" & _
                                "                         Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID" & _
                                vbTab & "WHERE        (Mantaghe_Tbl.Mantaghe_ID IN ( " & To_Safe_ID_List(Mantaghe_ID) & ")) AND (Nahiye_Tbl.Nahiye_ID IN ( " & To_Safe_ID_List(Nahiye_ID) & "))"
            Cmd.CommandText = Qri

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads Sherkat_Tbl alone, filtered by its own Nahiye_ID column, so rows appear even when no
    ''' profile references them.
    ''' </summary>
    Function Get_Current_Sherkat(ByVal Nahiye_ID As String) As DataTable
        Dim DT As New DataTable
        Dim Qri$
        Try
            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Con

            Qri += "SELECT DISTINCT Sherkat_Tbl.Sherkat_ID, Sherkat_Tbl.Sherkat_Title " & _
                                "FROM            Sherkat_Tbl" & _
                                vbTab & "WHERE  (Sherkat_Tbl.Nahiye_ID IN ( " & To_Safe_ID_List(Nahiye_ID) & "))"
            Cmd.CommandText = Qri

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Passes the three ids to stored procedure Get_Personal_list and returns its rows unchanged.
    ''' </summary>
    Function Get_Personal_list(ByVal Mantaghe_ID As Integer, ByVal Nahiye_ID As Integer, ByVal Sherkat_ID As Integer) As DataTable
        Dim DT As New DataTable
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con

            Cmd.CommandText = "Get_Personal_list"


            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام لاگ این")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Passes the person id and the three filter ids to stored procedure Get_Profile_id_by_filter
    ''' and returns its rows; failures are rethrown with a message that differs from the one used by
    ''' the login methods.
    ''' </summary>
    Function Get_Profile_id_by_filter(ByVal Personal_ID As Integer, ByVal Mantaghe_ID As Integer, ByVal Nahiye_ID As Integer, ByVal Sherkat_ID As Integer) As DataTable
        Dim DT As New DataTable
        Try

            Cmd = New SqlCommand
            Con.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Con

            Cmd.CommandText = "Get_Profile_id_by_filter"

            Cmd.Parameters.Add("@Personal_ID", SqlDbType.BigInt).Value = Personal_ID
            Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = Mantaghe_ID
            Cmd.Parameters.Add("@Nahiye_ID", SqlDbType.BigInt).Value = Nahiye_ID
            Cmd.Parameters.Add("@Sherkat_ID", SqlDbType.BigInt).Value = Sherkat_ID

            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(DT)
            Return DT
        Catch ex As Exception
            Throw New Exception("بروز مشکل هنگام سویچ")
        Finally
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
        End Try
    End Function

End Class
