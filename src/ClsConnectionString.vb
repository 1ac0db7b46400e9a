''' <summary>
''' Builds the SQL Server connection string from saved settings, choosing an attached local SQL
''' Express database file or a named server with SQL login.
''' </summary>
Public Class ClsConnectionString
    Public Shared Function MyConnection() As String
        Try
            Dim mys As New Settings
            Dim servername As String = mys.ServerName
            Dim dbtype As String = mys.ConnectionType
            Dim dbname As String = mys.DatabaseName
            Dim dbusername As String = mys.DatabaseUsername
            Dim dbpass As String = mys.DataBasePassword

            ' Only this Windows label selects the local file; any other type takes the login
            ' branch, and a null setting ends in the Catch.
            If (dbtype.ToLower = "ویندوز") Then
                Return "Data Source=.\sqlexpress;AttachDbFilename=" & Application.StartupPath & "\Bank\vista_db2.mdf;Integrated Security=True;User Instance=True"
            Else
                ' Any SQL login uses the saved server details.
                Return "Data Source=" & servername & ";Initial Catalog=" & dbname & ";User ID=" & dbusername & ";Password=" & dbpass & ";"
            End If
        Catch ex As Exception
            ' Every failure becomes this one message.
            Throw New Exception("خطا در گرفتن آدرس بانك")
        End Try
    End Function
End Class
