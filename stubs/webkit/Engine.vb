' The stand-in engine's work (see WebBrowser.vb): each address is fetched over HTTP, following
' redirects and through http_proxy. A page becomes the document, with its <title> and final
' address; any other response is saved into the working folder under its name, as a browser's
' download does, and the current page stays. A host that can't be reached gives an error page.
Public Class Engine

    Private handle As IntPtr
    Private current As Page

    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler

    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
        Me.handle = handle
        Return True
    End Function

    Public ReadOnly Property Navigation As INavigation
        Get
            Return New Dispatch(Me, GetType(INavigation)).GetTransparentProxy()
        End Get
    End Property

    Public ReadOnly Property Document As IDocument
        Get
            Return If(current Is Nothing, Nothing, New Dispatch(current, GetType(IDocument)).GetTransparentProxy())
        End Get
    End Property

    ' The control reloads its page when it is hidden or shown.
    Public Sub Reload(options As ReloadOption)
        If current IsNot Nothing Then Go(current.Url)
    End Sub

    Public Sub Go(url As String)
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
        Try
            Using response = WebRequest.Create(url).GetResponse()
                If response.ContentType.StartsWith("text/html") Then
                    Using reader As New StreamReader(response.GetResponseStream())
                        Dim title = Text.RegularExpressions.Regex.Match(reader.ReadToEnd(), "<title>(.*?)</title>", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
                        current = New Page(WebUtility.HtmlDecode(title.Groups(1).Value), response.ResponseUri.ToString())
                    End Using
                Else
                    Using file = IO.File.Create(Path.GetFileName(response.ResponseUri.LocalPath))
                        response.GetResponseStream().CopyTo(file)
                    End Using
                End If
            End Using
        Catch ex As WebException
            current = New Page(ex.Message, url)
        End Try
        If current Is Nothing Then current = New Page("", url)
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(current.Url))
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(current.Url))
        ' The control's DocumentTitle reads only the document that its Document getter makes.
        Dim document = CType(Global.System.Windows.Forms.Control.FromHandle(handle), Global.System.Windows.Forms.WebBrowser).Document
    End Sub
End Class

Public Class Page

    Public Sub New(title As String, url As String)
        Me.Title = title
        Me.Url = url
    End Sub

    Public ReadOnly Property Title As String
    Public ReadOnly Property Url As String
End Class
