Imports System.Collections.Concurrent
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread (My.Forms default instances live per thread), answers
''' the modal windows they open (MsgBox and the program's dialogs) and keeps what they said.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private WithEvents Watch As System.Windows.Forms.Timer
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Seen As New HashSet(Of Form)
    ''' <summary>The texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button a message box gets: OK, Yes, No ...</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The file name the next save dialog gets (Mono shows it as a form of its own), saved with its button.</summary>
    Public SaveFileAs As String
    ''' <summary>The text the next InputBox (a plain Form on Mono) gets, with its OK button.</summary>
    Public InputText As String

    ''' <summary>Runs the action on the UI thread and waits for it; its exception is thrown here.</summary>
    Public Sub Run(action As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(AddressOf Loop_Work)
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.IsBackground = True
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("the UI thread did not finish; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name)) & "; messages: " & String.Join(" | ", Messages))
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Loop_Work()
        Watch = New System.Windows.Forms.Timer With {.Interval = 40}
        Watch.Start()
        For Each a In Work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>Clears the messages and the registered dialog handlers.</summary>
    Public Sub Reset()
        Messages.Clear()
        Handlers.Clear()
        Seen.Clear()
        SaveFileAs = Nothing
        InputText = Nothing
        Answer = DialogResult.OK
    End Sub

    ''' <summary>When a modal window of this type shows, the handler fills and closes it (once per window).</summary>
    Public Sub OnDialog(Of T As Form)(handler As Action(Of T))
        Handlers.Add(New KeyValuePair(Of String, Action(Of Form))(GetType(T).FullName, Sub(f) handler(DirectCast(f, T))))
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        Seen.RemoveWhere(Function(x) x.IsDisposed OrElse Not x.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Seen.Contains(f) Then Continue For
            Dim tf = f.GetType()
            If tf.FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Seen.Add(f)
                Messages.Add(CStr(tf.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
                Continue For
            End If
            If SaveFileAs IsNot Nothing AndAlso tf.FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                Seen.Add(f)
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim d = tf.GetField("owner", flags).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), Control).Text = SaveFileAs
                SaveFileAs = Nothing
                Dim save = CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button)
                f.BeginInvoke(New MethodInvoker(AddressOf save.PerformClick))
                Continue For
            End If
            If InputText IsNot Nothing AndAlso tf Is GetType(Form) Then
                Seen.Add(f)
                All_Controls(f).OfType(Of TextBox)().First().Text = InputText
                InputText = Nothing
                Dim ok = All_Controls(f).OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK OrElse b Is f.AcceptButton)
                f.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
                Continue For
            End If
            For Each h In Handlers
                If h.Key = tf.FullName Then
                    Seen.Add(f)
                    Handlers.Remove(h)
                    ' Run after this tick, so the timer keeps ticking for the windows the handler opens.
                    Dim run = h.Value
                    f.BeginInvoke(New MethodInvoker(Sub() run(f)))
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>A window's controls and all the controls inside them.</summary>
    Public Function All_Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All_Controls(x)))
    End Function

    ''' <summary>Closes the program's default form instances (My.Forms), so the next test class starts with new ones.</summary>
    Public Sub Fresh_Forms()
        Run(Sub()
                Dim forms As Object = MiveRa.My.MyProject.Forms
                For Each fi In forms.GetType().GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim f = TryCast(fi.GetValue(forms), Form)
                    If f Is Nothing Then Continue For
                    fi.SetValue(forms, Nothing)
                    Try
                        f.Dispose()
                    Catch
                    End Try
                Next
            End Sub)
    End Sub

    ''' <summary>Waits on the UI thread, letting the windows work, until the condition holds.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub
End Module

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh database
''' made from src/Bank, and points the program's settings at it.
''' </summary>
Public Class Database
    Implements IDisposable
    Public ReadOnly Port As Integer
    Private ReadOnly Server As Process
    Private ReadOnly DbFile As String

    Public Shared ReadOnly Root As String = FindRoot()

    Private Shared Function FindRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "MiveRa.sln"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Public Sub New()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        DbFile = Path.Combine(Path.GetTempPath(), "mivera-test-" & Guid.NewGuid().ToString("N") & ".db")
        Dim psi As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --db ""{2}"" --scripts ""{3}""",
            Path.Combine(Root, "stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll"), Port, DbFile, Path.Combine(Root, "src/Bank"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Server = Process.Start(psi)
        Dim line As String = Server.StandardOutput.ReadLine()
        While line IsNot Nothing AndAlso Not line.StartsWith("listening")
            line = Server.StandardOutput.ReadLine()
        End While
        If line Is Nothing Then Throw New Exception("the SQL Server stand-in did not start: " & Server.StandardError.ReadToEnd())
        Dim s As New MiveRa.Settings
        s.ServerName = "127.0.0.1," & Port
        s.ConnectionType = "اس کیو ال"
        s.DatabaseUsername = "sa"
        s.Save()
        SqlConnection.ClearAllPools()
        ' Each test class starts without the paths and device settings (GetSetting) of the one before.
        Try
            DeleteSetting("Vista_proj_1")
        Catch
        End Try
        Ui.Fresh_Forms()
    End Sub

    ''' <summary>Runs a statement of the test's own against the stand-in and gives its rows.</summary>
    Public Function Query(sql As String, ParamArray values() As Object) As DataTable
        Using con As New SqlConnection(MiveRa.ClsConnectionString.MyConnection())
            Dim cmd As New SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            Call New SqlDataAdapter(cmd).Fill(dt)
            Return dt
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        Try
            Server.Kill()
            Server.WaitForExit(5000)
        Catch
        End Try
        Try
            File.Delete(DbFile)
        Catch
        End Try
    End Sub
End Class
