''' <summary>
''' Switches the stored autoupdate setting between two fixed marker strings: on load TextBox1 shows
''' the current value, and each button writes its marker, saves the settings, shows Form1 again and
''' closes this form.
''' </summary>
Public Class updateconfig

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = "autoupdatean"
        ' The setting is copied from the textbox, so the marker assigned just above is what gets
        ' stored.
        My.Settings.autoupdate = Me.TextBox1.Text
        My.Settings.Save()
        My.Settings.Reload()
        MsgBox("Der Auto Update sucher ist nun aktiviert.")
        Form1.Visible = True
        Me.Close()
    End Sub

    Private Sub updateconfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Text = My.Settings.autoupdate
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = "autoupdateaus"
        ' Same flow as the enable button, but with the disabling marker.
        My.Settings.autoupdate = Me.TextBox1.Text
        My.Settings.Save()
        My.Settings.Reload()
        MsgBox("Der Auto Update sucher ist nun deaktiviert.")
        Form1.Visible = True
        Me.Close()
    End Sub
End Class
