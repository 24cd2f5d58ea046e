<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The layouts, the auto-update setting window and the tray.
Public Class WindowTests

    <Fact>
    Public Sub ExtrasPanelOpensAndCloses()
        ' Offline is enough here; the constructor still waits until the online check has given up
        ' and Label2 no longer shows Load...
        Using app As New Running(online:=False)
            Dim f = app.Form
            ' Both buttons must lie fully inside the client area before either is clicked.
            Assert.True(app.Ui(Function() f.ClientRectangle.Contains(f.Button1.Bounds) AndAlso f.ClientRectangle.Contains(f.Button11.Bounds)))
            app.Click(f.Button1)
            ' Button1 widens the window to 363 and swaps itself for Button9, which narrows it
            ' back.
            Assert.True(Running.WaitFor(Function() app.Ui(Function() f.Size = New Drawing.Size(363, 110) AndAlso f.Button9.Visible AndAlso Not f.Button1.Visible)))
            app.Click(f.Button9)
            Assert.True(Running.WaitFor(Function() app.Ui(Function() f.Size = New Drawing.Size(273, 110) AndAlso f.Button1.Visible AndAlso Not f.Button9.Visible)))
        End Using
    End Sub

    <Fact>
    Public Sub MultiLayoutOpensAndCloses()
        Using app As New Running(online:=False)
            Dim f = app.Form
            app.Click(f.Button11)
            ' The multi layout grows the window to 210 high and hides the single download button.
            Assert.True(Running.WaitFor(Function() app.Ui(Function() f.Size = New Drawing.Size(273, 210) AndAlso f.TextBox5.Visible AndAlso f.Button6.Visible AndAlso Not f.Button2.Visible)))
            app.Click(f.Button6)
            Assert.True(Running.WaitFor(Function() app.Ui(Function() f.Size = New Drawing.Size(273, 110) AndAlso Not f.TextBox2.Visible AndAlso f.Button2.Visible AndAlso f.Button11.Visible)))
        End Using
    End Sub

    <Fact>
    Public Sub AutoUpdateSettingWindowStoresTheChoice()
        Using app As New Running(online:=False)
            Dim config = app.OpenSetting()
            For Each choice In {"an", "aus"}
                app.Click(If(choice = "an", config.Button1, config.Button2))
                Assert.Equal(If(choice = "an", "Der Auto Update sucher ist nun aktiviert.", "Der Auto Update sucher ist nun deaktiviert."), app.Answer())
                ' The window just used is kept in its own variable, since config is about to name
                ' the newly opened one.
                Dim closed = config
                Assert.True(Running.WaitFor(Function() app.Ui(Function() app.Form.Visible AndAlso closed.IsDisposed)))
                config = app.OpenSetting()
                ' The reopened window shows the stored choice as autoupdate followed by an or aus.
                Assert.Equal("autoupdate" & choice, app.Ui(Function() config.TextBox1.Text))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TrayRestoresMinimizedWindowAndQuits()
        Using app As New Running(online:=False)
            Dim f = app.Form
            f.Invoke(Sub() f.WindowState = FormWindowState.Minimized)
            ' Minimizing hides the window and shows the tray icon in its place.
            Assert.True(Running.WaitFor(Function() app.Ui(Function() Not f.Visible AndAlso f.NotifyIcon1.Visible)))
            f.Invoke(New Action(AddressOf f.ÖffnenToolStripMenuItem.PerformClick))
            Assert.True(Running.WaitFor(Function() app.Ui(Function() f.Visible AndAlso f.WindowState = FormWindowState.Normal AndAlso Not f.NotifyIcon1.Visible)))
            f.BeginInvoke(New Action(AddressOf f.BeendenToolStripMenuItem.PerformClick))
            ' IsDisposed is read directly rather than through Ui, since a disposed form can no
            ' longer invoke.
            Assert.True(Running.WaitFor(Function() f.IsDisposed))
        End Using
    End Sub
End Class
