' The jobs that talk to the hosts, on the stand-ins of stubs/: the online check, the single and
' multi download and the update checks (jobs 1, 2, 3, 5 and 7).
Public Class HostTests

    <Fact>
    Public Sub UpdateCheckRunsAtStartWhenSwitchedOn()
        Using app As New Running()
            app.Click(app.OpenSetting().Button1)
            app.Answer()
        End Using
        File.Delete(Running.UpdateFile)
        Using app As New Running(version:="Version 2012 RC7", ready:=False)
            Assert.Equal("Es wurde eine neue Verison gefunden. Wollen Sie zu der Update-Seite ?", app.Answer(DialogResult.No))
            app.Click(app.OpenSetting().Button2)
            app.Answer()
        End Using
    End Sub
End Class
