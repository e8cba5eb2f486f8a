' Stand-in for the browser engine (Internet Explorer's on Windows) that Mono's WebBrowser loads as
' Mono.WebKit.WebBrowser from the assembly mono-webkit when MONO_BROWSER_ENGINE=webkit. It renders
' nothing and runs no script: it loads http:, https: and file: pages with the session user agent
' that urlmon's stand-in keeps, keeps the history, and gives the page's URL, title and source.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Namespace Mono.WebKit

    Public Class WebBrowser
        Inherits WebBrowserEvents

        Private e_document As Document
        Private e_navigation As Navigation
        Private e_initialized As Boolean

        Public Sub New()
            e_navigation = New Navigation(Me)
        End Sub

        ''' <summary>
        ''' Ignores handle, width and height and only marks the browser initialized; the real engine
        ''' builds its view inside that window.
        ''' </summary>
        Public Overrides Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            e_initialized = True
            Return True
        End Function

        Public Overrides Sub Shutdown()
        End Sub

        Public Overrides Sub FocusIn(ByVal focus As FocusOption)
        End Sub

        Public Overrides Sub FocusOut()
        End Sub

        Public Overrides Sub Activate()
        End Sub

        Public Overrides Sub Deactivate()
        End Sub

        Public Overrides Sub Resize(ByVal width As Integer, ByVal height As Integer)
        End Sub

        ''' <summary>
        ''' The Render overloads and ExecuteScript ignore their arguments, so HTML or script passed
        ''' in changes neither Document nor the screen; the real engine displays the HTML and runs
        ''' the script.
        ''' </summary>
        Public Overrides Sub Render(ByVal data As Byte())
        End Sub

        Public Overrides Sub Render(ByVal html As String)
        End Sub

        Public Overrides Sub Render(ByVal html As String, ByVal uri As String, ByVal contentType As String)
        End Sub

        Public Overrides Sub ExecuteScript(ByVal script As String)
        End Sub

        Public Overrides ReadOnly Property Initialized() As Boolean
            Get
                Return e_initialized
            End Get
        End Property

        Public Overrides ReadOnly Property Window() As IWindow
            Get
                Return Nothing
            End Get
        End Property

        Public Overrides ReadOnly Property Document() As IDocument
            Get
                Return e_document
            End Get
        End Property

        ''' <summary>
        ''' Always False, and a value set is dropped, so offline mode cannot be turned on.
        ''' </summary>
        Public Overrides Property Offline() As Boolean
            Get
                Return False
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Public Overrides ReadOnly Property Navigation() As INavigation
            Get
                Return e_navigation
            End Get
        End Property

        <DllImport("urlmon.dll", CharSet:=CharSet.Ansi)>
        Private Shared Function UrlMkGetSessionOption(ByVal dwOption As Integer, ByVal pBuffer As StringBuilder, ByVal dwBufferLength As Integer, ByRef pdwBufferLengthOut As Integer, ByVal dwReserved As Integer) As Integer
        End Function

        ''' <summary>
        ''' Fetches url away from the UI thread, then raises LoadStarted, LoadCommited and LoadFinished
        ''' for it on the UI thread, after the caller has returned.
        ''' </summary>
        Friend Sub Open(ByVal url As String)
            If Not url.Contains(":") Then url = If(url = "", "about:blank", "http://" & url)
            Dim sb As New StringBuilder(1024)
            Dim length As Integer
            UrlMkGetSessionOption(&H10000001, sb, sb.Capacity, length, 0)
            Dim agent As String = sb.ToString()
            Dim page As Document = Nothing
            Dim worker As New Thread(Sub() page = Fetch(url, agent))
            worker.IsBackground = True
            worker.Start()
            ' A timer ticks on the thread that made it, the UI thread of this browser.
            Dim poll As New Windows.Forms.Timer()
            poll.Interval = 10
            AddHandler poll.Tick,
                Sub()
                    If worker.IsAlive Then Return
                    poll.Dispose()
                    Complete(page)
                End Sub
            poll.Start()
        End Sub

        Private Shared Function Fetch(ByVal url As String, ByVal agent As String) As Document
            Try
                If url.StartsWith("about:") Then Return New Document(url, "")
                Using client As New Net.WebClient()
                    If url.StartsWith("http") Then client.Headers(Net.HttpRequestHeader.UserAgent) = agent
                    Dim data As Byte() = client.DownloadData(url)
                    Dim charset As String = Nothing
                    Dim contentType As String = client.ResponseHeaders?("Content-Type")
                    If contentType IsNot Nothing AndAlso contentType.Contains("charset=") Then charset = contentType.Substring(contentType.IndexOf("charset=") + 8).Trim(""""c, " "c, ";"c)
                    Dim enc As Encoding = If(charset Is Nothing, Encoding.UTF8, Encoding.GetEncoding(charset))
                    Return New Document(New Uri(url).AbsoluteUri, enc.GetString(data))
                End Using
            Catch ex As System.Exception
                Dim message As String = Net.WebUtility.HtmlEncode(ex.Message)
                Return New Document(If(Uri.TryCreate(url, UriKind.Absolute, Nothing), url, "about:blank"), "<html><head><title>" & message & "</title></head><body>" & message & "</body></html>")
            End Try
        End Function

        Private Sub Complete(ByVal page As Document)
            Dim started As New LoadStartedEventArgs(page.Url, "")
            OnLoadStarted(started)
            If started.Cancel Then Return
            e_document = page
            OnLoadCommited(New LoadCommitedEventArgs(page.Url))
            OnLoadFinished(New LoadFinishedEventArgs(page.Url))
        End Sub

    End Class

    ''' <summary>
    ''' The history of one browser: Go adds an entry after the current one, Back and Forward move in it.
    ''' </summary>
    Friend Class Navigation
        Implements INavigation

        Private e_owner As WebBrowser
        Private e_history As New Collections.Generic.List(Of String)
        Private e_index As Integer = -1

        Friend Sub New(ByVal owner As WebBrowser)
            e_owner = owner
        End Sub

        Public Sub Go(ByVal url As String) Implements INavigation.Go
            If e_index + 1 < e_history.Count Then e_history.RemoveRange(e_index + 1, e_history.Count - e_index - 1)
            e_history.Add(url)
            e_index += 1
            e_owner.Open(url)
        End Sub

        ''' <summary>
        ''' The load flags here and the reload options below are ignored; both overloads act as
        ''' their plain forms.
        ''' </summary>
        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
            Go(url)
        End Sub

        Public Function Back() As Boolean Implements INavigation.Back
            If Not CanGoBack Then Return False
            e_index -= 1
            e_owner.Open(e_history(e_index))
            Return True
        End Function

        Public Function Forward() As Boolean Implements INavigation.Forward
            If Not CanGoForward Then Return False
            e_index += 1
            e_owner.Open(e_history(e_index))
            Return True
        End Function

        Public Sub Reload() Implements INavigation.Reload
            If e_index >= 0 Then e_owner.Open(e_history(e_index))
        End Sub

        Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
            Reload()
        End Sub

        ''' <summary>
        ''' Home and going by offset throw NotSupportedException instead of navigating.
        ''' </summary>
        Public Sub Home() Implements INavigation.Home
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' Does nothing, so a fetch already started still finishes and raises its load events.
        ''' </summary>
        Public Sub [Stop]() Implements INavigation.Stop
        End Sub

        Public Sub Go(ByVal offset As Integer) Implements INavigation.Go
            Throw New NotSupportedException()
        End Sub

        Public Sub Go(ByVal offset As Integer, ByVal relative As Boolean) Implements INavigation.Go
            Throw New NotSupportedException()
        End Sub

        Public ReadOnly Property CanGoBack() As Boolean Implements INavigation.CanGoBack
            Get
                Return e_index > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward() As Boolean Implements INavigation.CanGoForward
            Get
                Return e_index < e_history.Count - 1
            End Get
        End Property

        Public ReadOnly Property HistoryCount() As Integer Implements INavigation.HistoryCount
            Get
                Return e_history.Count
            End Get
        End Property
    End Class

End Namespace
