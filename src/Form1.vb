''' <summary>
''' Windows Forms front end that fetches files from a web server by name: each entered name is
''' appended to a counter page address and loaded into one of five WebBrowser controls, and a timer
''' started afterwards reads the loaded page title to report names that were not found. The layout
''' switches between a single-file view, a five-field multi view and a wider extras view by resizing
''' the form and toggling control visibility. At load, the inputs stay disabled until Timer1's
''' single tick reads WebBrowser1's title to decide whether the server is reachable. An update check
''' downloads update.txt and compares its text with Label1, either on demand or once at startup when
''' the saved setting asks for it. Minimizing moves the window to the tray icon.
''' </summary>
Public Class Form1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' "[Dateiname]" is the placeholder text of the name field, so an untouched field is
        ' rejected before anything is requested.
        If TextBox1.Text = "[Dateiname]" Then
            MsgBox("Ungültige Dateiname!", MsgBoxStyle.Information)
        ElseIf MsgBox("Wollen Sie die Datei >>  " & TextBox1.Text & "  << downloaden ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            MsgBox("Die Datei >>  " & TextBox1.Text & "  << wird gesucht. Es kann je nach Serverlage einige Zeit in Anspruch nehmen.")
            ' The raw field text is concatenated into the query string without encoding, so a name
            ' containing "&" or spaces changes the request.
            WebBrowser1.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox1.Text & "&user=demouser")
            ' Timer2 gives the page time to load before notfound inspects its title; the check
            ' runs once, because the tick handler stops the timer.
            Timer2.Start()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A width of 363 instead of the normal 273 uncovers the extras area to the right, while
        ' the height of 110 keeps only one input row visible.
        Me.Size = New System.Drawing.Size(363, 110)
        ' Both labels go back to the single-row positions used by Form1_Load and Button6, and away
        ' from the multi-view row at y=167.
        Label3.Location = New Point(1, 63)
        Label2.Location = New Point(70, 63)
        TextBox3.Visible = False
        Button1.Visible = False
        Button9.Visible = True
        Button2.Visible = True
        TextBox2.Visible = False
        Button6.Visible = False
        Button11.Visible = True
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Label3.Location = New Point(1, 63)
        Label2.Location = New Point(70, 63)
        ' Restores the compact 273×110 size from Form1_Load, which hides the extras area again.
        Me.Size = New System.Drawing.Size(273, 110)
        Button1.Visible = True
        Button9.Visible = False
        TextBox2.Visible = False
        Button2.Visible = True
        Button11.Visible = True
        Button6.Visible = False
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved setting is copied into a hidden text box, and only the exact text
        ' "autoupdatean" turns on the automatic check; any other value, including an empty one,
        ' skips it.
        TextBox6.Text = My.Settings.autoupdate
        If TextBox6.Text = "autoupdatean" Then
            Timer4.Start()
        End If
        ToolTip1.SetToolTip(U, "Nach Updates suchen.")
        ToolTip1.SetToolTip(Button10, "Informationen")
        ToolTip1.SetToolTip(Button6, "Multi Downloader")
        ToolTip1.SetToolTip(Button11, "Multi Downloader")
        ToolTip1.SetToolTip(Button9, "Extras")
        ToolTip1.SetToolTip(Button1, "Extras")
        ' The extra name fields start hidden so that the form opens in the single-file view.
        Button9.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox4.Visible = False
        TextBox5.Visible = False
        Label3.Location = New Point(1, 63)
        Label2.Location = New Point(70, 63)
        Me.Size = New System.Drawing.Size(273, 110)
        ' The inputs and the download button stay disabled until Timer1_Tick has checked the
        ' server status page, so nothing can be requested before that check.
        Button2.Enabled = False
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False
        TextBox5.Enabled = False
        ' Timer1 drives the one-time server check and unlocks the inputs.
        Timer1.Start()

    End Sub

    Public Sub autoupdate()
        ' Stopping first makes the startup check run once, even though it is triggered by a timer.
        Timer4.Stop()
        ' DownloadFile without an overwrite argument fails when the target already exists, so an
        ' update.txt left over from an earlier check is deleted before the new download.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CurrentDirectory & "\update.txt") Then
            IO.File.Delete(My.Computer.FileSystem.CurrentDirectory & "\update.txt")
            My.Computer.Network.DownloadFile("http://updates.example/updater/update.txt", My.Computer.FileSystem.CurrentDirectory & "\update.txt")
            Dim download2 As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.CurrentDirectory & "\update.txt").Trim()
            ' The version check is a plain string comparison against Label1's text ("Version 2012
            ' RC6"), so the downloaded file must use the same wording; a line break after it is
            ' trimmed. Characters are compared one by one, not as numbers: "Version 2012 RC7" ranks
            ' above "RC6", but "RC10" ranks below it.
            If download2 > Label1.Text Then
                If MsgBox("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Process.Start("http://updates.example/gtabu/")
                    ' The program quits after opening the update page in the default browser.
                    Application.Exit()
                End If
            Else
                MsgBox("Es wurde keine neue Version gefunden.")
            End If
        Else
            ' On the first run, when no update.txt exists yet, the file comes from a different
            ' server than in the branch above.
            My.Computer.Network.DownloadFile("http://mirror.example/filemanager/info/update.txt", My.Computer.FileSystem.CurrentDirectory & "\update.txt")
            Dim download As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.CurrentDirectory & "\update.txt").Trim()
            If download > Label1.Text Then
                If MsgBox("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Process.Start("http://updates.example/gtabu/")
                    Application.Exit()
                End If
            Else
                MsgBox("Es wurde keine neue Version gefunden.")
            End If


        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Button6.Visible = True
        Button11.Visible = False
        TextBox2.Visible = True
        TextBox3.Visible = True
        TextBox4.Visible = True
        TextBox5.Visible = True
        Button1.Visible = True
        Button9.Visible = False
        Button2.Visible = False
        ' Height 210 uncovers the five name fields, and the labels move down to y=167 beneath
        ' them.
        Me.Size = New System.Drawing.Size(273, 210)
        Label3.Location = New Point(9, 167)
        Label2.Location = New Point(78, 167)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' One confirmation lists all five names, including empty ones; each name is then requested
        ' in its own browser control so that the five requests run side by side.
        If MsgBox("Die Dateien werden heruntergeladen :     " & TextBox1.Text & ",     " & TextBox2.Text & ",     " & TextBox3.Text & ",     " & TextBox4.Text & ",     " & TextBox5.Text & "", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DownloadField1()
            DownloadField2()
            DownloadField3()
            DownloadField4()
            DownloadField5()
            ' Timer3 delays notfoundall until the five pages have had time to load.
            Timer3.Start()
        End If
    End Sub

    ''' <summary>
    ''' Each DownloadFieldN pairs text box N with browser N; notfoundall relies on the same pairing
    ''' when it reports a missing name.
    ''' </summary>
    Private Sub DownloadField1()
        WebBrowser1.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox1.Text & "&user=demouser")
    End Sub
    Private Sub DownloadField2()
        WebBrowser2.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox2.Text & "&user=demouser")
    End Sub
    Private Sub DownloadField3()
        WebBrowser3.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox3.Text & "&user=demouser")
    End Sub
    Private Sub DownloadField4()
        WebBrowser4.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox4.Text & "&user=demouser")
    End Sub
    Private Sub DownloadField5()
        WebBrowser5.Navigate("http://www.downloadcounter.de/counter.pl?file=http://files.example/file/" & TextBox5.Text & "&user=demouser")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button2.Visible = True
        Button11.Visible = True
        Button6.Visible = False
        Button9.Visible = False
        Button1.Visible = True
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox4.Visible = False
        TextBox5.Visible = False
        Label3.Location = New Point(1, 63)
        Label2.Location = New Point(70, 63)
        Me.Size = New System.Drawing.Size(273, 110)

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Process.Start("http://updates.example/?page_id=9")
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Minimizing hides the window and leaves only the tray icon. Mono raises Resize again when
        ' the minimized window is shown to be restored; while the icon is in the tray, that one is
        ' left alone.
        If Me.WindowState = FormWindowState.Minimized And Not NotifyIcon1.Visible Then
            Me.Hide()
            NotifyIcon1.Visible = True
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        NotifyIcon1.Visible = False
    End Sub

    ''' <summary>
    ''' Does the same as a double-click on the tray icon: shows the window, restores it and hides
    ''' the icon.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        NotifyIcon1.Visible = False
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Ends the message loop, so the program closes even while the window is hidden in the
        ' tray.
        Application.Exit()
    End Sub

    Private Sub InfosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfosToolStripMenuItem.Click
        Process.Start("http://files.example/faq.html")
    End Sub
    Private Sub U_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles U.Click
        ' Only network failures are caught here; a failure while deleting or reading update.txt is
        ' not caught.
        Try
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CurrentDirectory & "\update.txt") Then
                IO.File.Delete(My.Computer.FileSystem.CurrentDirectory & "\update.txt")
                My.Computer.Network.DownloadFile("http://updates.example/updater/update.txt", My.Computer.FileSystem.CurrentDirectory & "\update.txt")
                Dim download2 As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.CurrentDirectory & "\update.txt").Trim()
                If download2 > Label1.Text Then
                    If MsgBox("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Process.Start("http://updates.example/gtabu/")
                        Application.Exit()
                    End If
                Else
                    MsgBox("Es wurde keine neue Version gefunden.")
                End If
            Else
                ' Unlike the startup check, both branches of the manual check download from the
                ' same server.
                My.Computer.Network.DownloadFile("http://updates.example/updater/update.txt", My.Computer.FileSystem.CurrentDirectory & "\update.txt")
                Dim download As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.CurrentDirectory & "\update.txt").Trim()
                If download > Label1.Text Then
                    If MsgBox("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Process.Start("http://updates.example/gtabu/")
                        Application.Exit()
                    End If
                Else
                    MsgBox("Es wurde keine neue Version gefunden.")
                End If
            End If
        Catch ex As Net.WebException
            MsgBox("Es konnte nicht nach Updates gesucht werden.")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox1.Enabled = True
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        TextBox4.Enabled = True
        TextBox5.Enabled = True
        Button2.Enabled = True
        ' Label2 shows whatever title WebBrowser6 has loaded by this moment.
        Label2.Text = WebBrowser6.Document.Title
        ' The server counts as online only when WebBrowser1's page title matches this exact text;
        ' any other title, including one from a page that is still loading, switches the form to
        ' the offline state.
        If WebBrowser1.Document.Title = "GTA Backup Downloader 2012" Then
            ' Server ist online
        Else
            TextBox1.ForeColor = System.Drawing.Color.Red
            TextBox2.ForeColor = System.Drawing.Color.Red
            TextBox3.ForeColor = System.Drawing.Color.Red
            TextBox4.ForeColor = System.Drawing.Color.Red
            TextBox5.ForeColor = System.Drawing.Color.Red
            ' Offline state: downloads and the manual update check are disabled and stay disabled,
            ' because Timer1 does not tick again.
            Button2.Enabled = False
            Button3.Enabled = False
            U.Enabled = False
            Label3.Text = "Server offline! Infos unter: www.updates.example"
            Label3.ForeColor = Color.Red
            Timer1.Stop()
        End If
        ' Stopping here in both branches makes the check run on the first tick only.
        Timer1.Stop()
    End Sub


    Private Sub notfound()
        ' The timer is stopped before the message box appears, because the box runs its own
        ' message loop and another tick could otherwise repeat the check.
        Timer2.Stop()
        ' This title is treated as the server's "file not found" page; any other title counts as a
        ' found file, and nothing more is shown.
        If WebBrowser1.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox1.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            ' Sends the browser back to the file directory page, so the not-found title is gone
            ' before any later check.
            WebBrowser1.Navigate("http://files.example/file/")
            Timer2.Stop()
        End If
    End Sub
    Private Sub notfoundall()
        Timer3.Stop()
        ' Each of the five browsers is checked on its own, so every missing name gets its own
        ' message and reset, while found files produce no message.
        If WebBrowser1.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox1.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            WebBrowser1.Navigate("http://files.example/file/")
            Timer3.Stop()
        End If
        If WebBrowser2.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox2.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            WebBrowser2.Navigate("http://files.example/file/")
        End If
        If WebBrowser3.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox3.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            WebBrowser3.Navigate("http://files.example/file/")
        End If
        If WebBrowser4.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox4.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            WebBrowser4.Navigate("http://files.example/file/")
        End If
        If WebBrowser5.DocumentTitle = "GTA Backup Downloader Web" Then
            MsgBox("Datei " & TextBox5.Text & " wurde nicht gefunden!", MsgBoxStyle.Information)
            WebBrowser5.Navigate("http://files.example/file/")
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        notfound()
        Timer2.Stop()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        notfoundall()
        Timer3.Stop()
    End Sub
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Try
            ' Only network errors are turned into a message here; any other exception from
            ' autoupdate is not caught.
            autoupdate()
        Catch ex As Net.WebException
            MsgBox("Es konnte nicht nach Updates gesucht werden.")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The main form is hidden, not closed, while the other form is shown, so its state is
        ' kept.
        updateconfig.Show()
        Me.Visible = False
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
