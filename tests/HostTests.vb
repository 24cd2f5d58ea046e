' The work that talks to the hosts, on the stand-ins of stubs/: the online check, the single and
' multi download and the update checks.
Public Class HostTests

    <Fact>
    Public Sub OnlineCheckShowsCountAndUnlocksInputs()
        ' Each Running starts a new host process whose download counter begins at zero, so the
        ' count on stats.html, shown in Label2, is 0.
        Using app As New Running()
            Dim f = app.Form
            Assert.Equal("0", app.Ui(Function() f.Label2.Text))
            ' All the checks run in one Ui call; 273 by 110 is the size without the extras panel
            ' or the multi fields.
            Assert.True(app.Ui(Function() f.TextBox1.Enabled AndAlso f.Button2.Enabled AndAlso f.U.Enabled AndAlso f.Label3.Text = "Downloads:" AndAlso f.Size = New Drawing.Size(273, 110)))
        End Using
    End Sub

    <Fact>
    Public Sub OfflineCheckLocksDownloadsAndUpdate()
        ' No host process starts, so the requests go to a port where nothing listens and fail.
        Using app As New Running(online:=False)
            Dim f = app.Form
            Assert.True(app.Ui(Function() f.TextBox1.ForeColor = Drawing.Color.Red AndAlso Not f.Button2.Enabled AndAlso Not f.Button3.Enabled AndAlso Not f.U.Enabled))
            Assert.Equal("Server offline! Infos unter: www.updates.example", app.Ui(Function() f.Label3.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SingleDownloadRefusesThePlaceholder()
        Using app As New Running()
            app.Click(app.Form.Button2)
            Assert.Equal("Ungültige Dateiname!", app.Answer())
        End Using
    End Sub

    <Fact>
    Public Sub SingleDownloadFetchesTheFileThroughTheCounter()
        ' The server hands out a file from data/files as an octet-stream, so the engine saves it
        ' into the working folder instead of keeping a page.
        File.WriteAllText(Path.Combine(Running.Data, "files", "eins.txt"), "eins")
        Using app As New Running()
            app.Type(app.Form.TextBox1, "eins.txt")
            app.Click(app.Form.Button2)
            Assert.Equal("Wollen Sie die Datei >>  eins.txt  << downloaden ? ", app.Answer(DialogResult.Yes))
            app.Answer()
            ' No box within two seconds means no error was reported.
            Assert.Empty(app.Reports(2000))
            Assert.Equal("eins", File.ReadAllText(Path.Combine(Running.Work, "eins.txt")))
            ' Each request to the counter address adds one to the server's count, which stats.html
            ' gives as its title.
            Assert.Contains("<title>1</title>", New Net.WebClient().DownloadString("http://files.example/file/stats.html"))
        End Using
    End Sub

    <Fact>
    Public Sub SingleDownloadReportsAMissingFile()
        Using app As New Running()
            ' For a name without a file the server answers with an HTML page, so nothing is saved
            ' and the program reports the missing file in a third box.
            app.Type(app.Form.TextBox1, "fehlt.txt")
            app.Click(app.Form.Button2)
            app.Answer(DialogResult.Yes)
            app.Answer()
            Assert.Equal("Datei fehlt.txt wurde nicht gefunden!", app.Answer())
        End Using
    End Sub

    <Fact>
    Public Sub MultiDownloadReportsOnlyTheMissingFiles()
        File.WriteAllText(Path.Combine(Running.Data, "files", "zwei.txt"), "zwei")
        Using app As New Running()
            Dim f = app.Form
            app.Click(f.Button11)
            For Each field In {f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5}
                ' Only TextBox4 names drei.txt, which the server doesn't have yet; the others name
                ' zwei.txt.
                app.Type(field, If(field Is f.TextBox4, "drei.txt", "zwei.txt"))
            Next
            app.Click(f.Button3)
            app.Answer(DialogResult.Yes)
            ' A single report shows that only drei.txt failed and the zwei.txt downloads went
            ' through without a box.
            Assert.Equal({"Datei drei.txt wurde nicht gefunden!"}, app.Reports(3000))
            ' Once the file is there, its browser, sent back after the report, downloads it too.
            File.WriteAllText(Path.Combine(Running.Data, "files", "drei.txt"), "drei")
            app.Click(f.Button3)
            app.Answer(DialogResult.Yes)
            Assert.Empty(app.Reports(3000))
            Assert.Equal("drei", File.ReadAllText(Path.Combine(Running.Work, "drei.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckAsksWhenTheVersionIsNewer()
        File.Delete(Running.UpdateFile)
        ' The served text is RC7 instead of the default RC6, so the check finds a newer version.
        Using app As New Running(version:="Version 2012 RC7")
            app.Click(app.Form.U)
            Assert.Equal("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite", app.Answer(DialogResult.No))
            ' The served update.txt comes as text/plain, so the engine saves it into the working
            ' folder under its name.
            Assert.Equal("Version 2012 RC7", File.ReadAllText(Running.UpdateFile))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckFetchesAgainOverAnOldUpdateFile()
        File.WriteAllText(Running.UpdateFile, "Version 2099")
        Using app As New Running()
            app.Click(app.Form.U)
            Assert.Equal("Es wurde keine neue Version gefunden.", app.Answer())
            ' The served RC6 replaces the old file's 2099, so the check fetched anew instead of
            ' reading the file it found.
            Assert.Equal("Version 2012 RC6", File.ReadAllText(Running.UpdateFile))
            ' With the update host gone, the check reports that it failed and the program goes on.
            app.Hosts.Kill()
            app.Hosts.WaitForExit()
            app.Click(app.Form.U)
            Assert.Equal("Es konnte nicht nach Updates gesucht werden.", app.Answer())
            Assert.True(app.Ui(Function() app.Form.U.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckRunsAtStartWhenSwitchedOn()
        Using app As New Running()
            ' The choice outlives this Running, so the next ones run the check at start.
            app.Click(app.OpenSetting().Button1)
            app.Answer()
        End Using
        ' Without the update host the check reports that it failed, and the program goes on.
        Using app As New Running(online:=False, ready:=False)
            Assert.Equal("Es konnte nicht nach Updates gesucht werden.", app.Answer())
            Assert.True(Running.WaitFor(Function() app.Ui(Function() app.Form.Label3.Text = "Server offline! Infos unter: www.updates.example")))
        End Using
        File.Delete(Running.UpdateFile)
        Using app As New Running(version:="Version 2012 RC7", ready:=False)
            Assert.Equal("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite ?", app.Answer(DialogResult.No))
            ' The setting is turned off again so later tests don't meet a check at start.
            app.Click(app.OpenSetting().Button2)
            app.Answer()
        End Using
    End Sub
End Class
