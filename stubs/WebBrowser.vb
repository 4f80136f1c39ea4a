' Stand-in for System.Windows.Forms.WebBrowser (Internet Explorer's control), which under Mono
' never loads a page. Only the members the project uses: Navigate, Url, ReadyState,
' DocumentCompleted, Document.Body.InnerHtml, Document.Title, GoBack, GoForward.
' It loads the address for real (file or http, with System.Net) off the UI thread, raises
' DocumentCompleted and then reads Complete, keeps the history, and shows the page's text.
' When the setting MLBDATAEDIT_WEB (environment variable, or appSettings key of that name) holds
' a base (a local folder or http://127.0.0.1:port/), every http address of a site (any host that
' is not this machine) is loaded from that base plus its path and query instead.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks

Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits Control

        Public Class HtmlElement
            Public Property InnerHtml As String
        End Class

        Public Class HtmlDocument
            Public Property Title As String
            Public Property Body As HtmlElement
        End Class

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Private ReadOnly history As New List(Of Uri)
        Private place As Integer = -1
        Private loading As Task(Of String)
        Private loadingUrl As Uri
        Private ReadOnly poll As New Timer With {.Interval = 10}
        Private ReadOnly view As New TextBox With {.Multiline = True, .ReadOnly = True,
                                                   .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(view)
            AddHandler poll.Tick, AddressOf Poll_Tick
        End Sub

        Public ReadOnly Property ReadyState As WebBrowserReadyState = WebBrowserReadyState.Uninitialized
        Public ReadOnly Property Url As Uri
        Public ReadOnly Property Document As HtmlDocument

        Public Sub Navigate(ByVal urlString As String)
            Dim u As New Uri(urlString)
            history.RemoveRange(place + 1, history.Count - place - 1)
            history.Add(u)
            place = history.Count - 1
            LoadPage(u)
        End Sub

        Public Function GoBack() As Boolean
            If place <= 0 Then Return False
            place -= 1
            LoadPage(history(place))
            Return True
        End Function

        Public Function GoForward() As Boolean
            If place >= history.Count - 1 Then Return False
            place += 1
            LoadPage(history(place))
            Return True
        End Function

        Private Sub LoadPage(ByVal u As Uri)
            _ReadyState = WebBrowserReadyState.Loading
            loadingUrl = u
            loading = Task.Run(Function() Fetch(u))
            poll.Start()
        End Sub

        Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs)
            If Not loading.IsCompleted Then Return
            poll.Stop()
            Dim html As String = If(loading.IsFaulted, "<HTML><BODY>" & WebUtility.HtmlEncode(loading.Exception.InnerException.Message) & "</BODY></HTML>", loading.Result)
            Dim m = Regex.Match(html, "<body[^>]*>(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim t = Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            _Url = loadingUrl
            _Document = New HtmlDocument With {.Title = WebUtility.HtmlDecode(t.Groups(1).Value.Trim()),
                                               .Body = New HtmlElement With {.InnerHtml = If(m.Success, m.Groups(1).Value, html)}}
            view.Text = PageText(_Document.Body.InnerHtml)
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(_Url))
            _ReadyState = WebBrowserReadyState.Complete
        End Sub

        ' The page's address, moved to the base of MLBDATAEDIT_WEB when that is set.
        Private Shared Function Fetch(ByVal u As Uri) As String
            Dim site As String = Environment.GetEnvironmentVariable("MLBDATAEDIT_WEB")
            If String.IsNullOrEmpty(site) Then site = Configuration.ConfigurationManager.AppSettings("MLBDATAEDIT_WEB")
            Dim bytes As Byte()
            Dim contentType As String = ""
            If u.Scheme.StartsWith("http") AndAlso Not u.IsLoopback AndAlso Not String.IsNullOrEmpty(site) Then
                If site.StartsWith("http") Then
                    u = New Uri(site.TrimEnd("/"c) & u.PathAndQuery)
                Else
                    u = New Uri(Path.Combine(site, Uri.UnescapeDataString(u.PathAndQuery).TrimStart("/"c)))
                End If
            End If
            If u.IsFile Then
                bytes = File.ReadAllBytes(u.LocalPath)
            Else
                Using wc As New WebClient
                    bytes = wc.DownloadData(u)
                    contentType = wc.ResponseHeaders(HttpResponseHeader.ContentType)
                End Using
            End If
            Dim cs = Regex.Match(contentType & " " & Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 1024)), "charset=[""']?([\w-]+)", RegexOptions.IgnoreCase)
            Return If(cs.Success, Encoding.GetEncoding(cs.Groups(1).Value), Encoding.UTF8).GetString(bytes)
        End Function

        ' The text of the page only: line breaks at block ends, tags dropped, entities decoded.
        Private Shared Function PageText(ByVal html As String) As String
            html = Regex.Replace(html, "<(script|style)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            html = Regex.Replace(html, "\s+", " ")
            html = Regex.Replace(html, "<(br|/p|/h\d|/tr|/li|/div|/table)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            html = Regex.Replace(html, "</t[dh]>", vbTab, RegexOptions.IgnoreCase)
            Return WebUtility.HtmlDecode(Regex.Replace(html, "<[^>]*>", "")).Replace(vbCrLf & " ", vbCrLf)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then poll.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
