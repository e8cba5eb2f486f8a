Imports System.Runtime.InteropServices

''' <summary>
''' WebBrowser that also raises NewWindow2 from the browser's DWebBrowserEvents2, handing ppDisp and
''' Cancel back, and exposes the Application and RegisterAsBrowser properties of its ActiveX
''' instance.
''' </summary>
Public Class ExWebBrowser
    Inherits System.Windows.Forms.WebBrowser

    Private e_cookie As AxHost.ConnectionPointCookie
    Private e_sink As ExWebBrowserEventSink
    Private e_enabledChanging As Boolean

    Public Event NewWindow2(ByVal sender As Object, ByVal e As WebBrowserNewWindow2EventArgs)

    ''' <summary>
    ''' IWebBrowser2.Application of the ActiveX instance, handed back as ppDisp for a new window.
    ''' </summary>
    Public ReadOnly Property Application() As Object
        Get
            Return Me.ActiveXInstance.Application
        End Get
    End Property

    Public Property RegisterAsBrowser() As Boolean
        Get
            Return Me.ActiveXInstance.RegisterAsBrowser
        End Get
        Set(ByVal value As Boolean)
            Me.ActiveXInstance.RegisterAsBrowser = value
        End Set
    End Property

    ''' <summary>
    ''' The current document's title, read through Document, which Mono's WebBrowser makes only when
    ''' it is first asked for.
    ''' </summary>
    Public Shadows ReadOnly Property DocumentTitle() As String
        Get
            If Me.Document Is Nothing Then Return ""
            Return Me.Document.Title
        End Get
    End Property

    ''' <summary>
    ''' Mono's Control.OnEnabledChanged repaints through Refresh, which WebBrowser overrides to reload
    ''' the page, so every modal dialog reloaded each tab twice. While Enabled changes, Refresh only
    ''' repaints, as on Windows; the reload button still reloads.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        e_enabledChanging = True
        Try
            MyBase.OnEnabledChanged(e)
        Finally
            e_enabledChanging = False
        End Try
    End Sub

    Public Overrides Sub Refresh()
        If e_enabledChanging Then
            Invalidate()
        Else
            MyBase.Refresh()
        End If
    End Sub

    Protected Overrides Sub CreateSink()
        MyBase.CreateSink()
        e_sink = New ExWebBrowserEventSink(Me)
        e_cookie = New AxHost.ConnectionPointCookie(Me.ActiveXInstance, e_sink, GetType(DWebBrowserEvents2))
    End Sub

    Protected Overrides Sub DetachSink()
        If e_cookie IsNot Nothing Then
            e_cookie.Disconnect()
            e_cookie = Nothing
        End If
        MyBase.DetachSink()
    End Sub

    Friend Sub OnNewWindow2(ByVal e As WebBrowserNewWindow2EventArgs)
        RaiseEvent NewWindow2(Me, e)
    End Sub

    '新しいウインドウの要求を受け取る
    Private Class ExWebBrowserEventSink
        Inherits StandardOleMarshalObject
        Implements DWebBrowserEvents2

        Private e_owner As ExWebBrowser

        Friend Sub New(ByVal owner As ExWebBrowser)
            e_owner = owner
        End Sub

        Public Sub NewWindow2(ByRef ppDisp As Object, ByRef cancel As Boolean) Implements DWebBrowserEvents2.NewWindow2
            Dim e As New WebBrowserNewWindow2EventArgs(ppDisp)
            e_owner.OnNewWindow2(e)
            ppDisp = e.ppDisp
            cancel = e.Cancel
        End Sub
    End Class

    <ComImport(), Guid("34A715A0-6587-11D0-924A-00C04FD7AD5C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)> _
    Private Interface DWebBrowserEvents2
        <DispId(251)> _
        Sub NewWindow2(<InAttribute(), Out(), MarshalAs(UnmanagedType.IDispatch)> ByRef ppDisp As Object, <InAttribute(), Out()> ByRef cancel As Boolean)
    End Interface

End Class
