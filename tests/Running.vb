Imports GTA_Backup_Downloader

' Starts the downloader as its users do: its My.Application runs on a thread of its own, with the
' stand-in hosts (stubs/server) and browser engine (stubs/webkit) reached through http_proxy and
' MONO_BROWSER_ENGINE. The test works its windows as a user does and answers its message boxes.
Public Class Running
    Implements IDisposable

    Public Shared ReadOnly Data As String = Folder("data")
    Public Shared ReadOnly Work As String = Folder("work")
    Public Shared ReadOnly UpdateFile As String = Work & "\update.txt"
    Private Shared ReadOnly Port As Integer = FreePort()

    Public ReadOnly Form As Form1
    Private ReadOnly program As Threading.Thread
    Private Shared failure As Exception
    Public ReadOnly Hosts As Process

    ' A run starts afresh: no saved setting, no update.txt and no downloads from an earlier run.
    Shared Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder("settings"))
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port & "/")
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Directory.CreateDirectory(Path.Combine(Data, "files"))
        Environment.CurrentDirectory = Work
    End Sub

    ' Starts the program, with the stand-in hosts unless offline, and waits for Timer1's tick
    ' (which waits in its turn for a message box at start to be answered).
    Public Sub New(Optional online As Boolean = True, Optional version As String = "Version 2012 RC6", Optional ready As Boolean = True)
        failure = Nothing
        File.WriteAllText(Path.Combine(Data, "update.txt"), version)
        If online Then
            Hosts = Process.Start(New ProcessStartInfo("mono", String.Join(" ", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StubServer.exe"), Data, Port)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Hosts.StandardOutput.ReadLine()
        End If
        program = New Threading.Thread(Sub()
                                           Try
                                               GTA_Backup_Downloader.My.MyApplication.Main(New String() {})
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                       End Sub)
        program.SetApartmentState(Threading.ApartmentState.STA)
        program.Start()
        Form = WaitFor(Function() Application.OpenForms.OfType(Of Form1).FirstOrDefault())
        If ready Then WaitFor(Function() Ui(Function() Form.Label2.Text <> "Load..."))
    End Sub

    Public Function Ui(Of T)(read As Func(Of T)) As T
        Return CType(Form.Invoke(read), T)
    End Function

    Public Sub Click(button As IButtonControl)
        Form.BeginInvoke(New Action(AddressOf button.PerformClick))
    End Sub

    Public Sub Type(field As TextBox, text As String)
        Form.Invoke(Sub() field.Text = text)
    End Sub

    ' Mono's LinkLabel does nothing on PerformClick; a click on the link raises LinkClicked.
    Public Sub Click(link As LinkLabel)
        Dim clicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Form.BeginInvoke(Sub() clicked.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))}))
    End Sub

    ' "?" hides the main window and opens the auto-update setting.
    Public Function OpenSetting() As updateconfig
        Click(Form.LinkLabel1)
        Return WaitFor(Function() Ui(Function() If(Form.Visible, Nothing, Application.OpenForms.OfType(Of updateconfig).FirstOrDefault(Function(f) f.Visible))))
    End Function

    ' Waits for the program's message box, gives its text and answers it.
    Public Function Answer(Optional reply As DialogResult = DialogResult.OK) As String
        Dim box = WaitFor(AddressOf OpenBox)
        Dim text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        box.Invoke(Sub() box.DialogResult = reply)
        WaitFor(Function() Ui(Function() Not box.Visible))
        Return text
    End Function

    ' Gives the text of each message box that opens within the time given, answering OK.
    Public Function Reports(milliseconds As Integer) As List(Of String)
        Dim found As New List(Of String)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            If OpenBox() IsNot Nothing Then found.Add(Answer())
            Threading.Thread.Sleep(100)
        End While
        Return found
    End Function

    ' The message box that the program shows (Mono's MessageBoxForm), if one is open.
    Private Function OpenBox() As Form
        Return Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible))
    End Function

    Public Shared Function WaitFor(Of T)(value As Func(Of T)) As T
        Dim until = Date.Now.AddSeconds(20)
        Do
            If failure IsNot Nothing Then Throw New Exception("The program stopped", failure)
            Dim result = value()
            If result IsNot Nothing AndAlso Not result.Equals(False) Then Return result
            If Date.Now > until Then Throw New TimeoutException()
            Threading.Thread.Sleep(50)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Invoke(Sub() Application.Exit())
        program.Join(10000)
        If Hosts IsNot Nothing AndAlso Not Hosts.HasExited Then Hosts.Kill()
    End Sub

    Private Shared Function Folder(name As String) As String
        Dim place = Path.Combine(Path.GetTempPath(), "downloader-tests", name)
        If Directory.Exists(place) Then Directory.Delete(place, True)
        Return Directory.CreateDirectory(place).FullName
    End Function

    Private Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function
End Class
