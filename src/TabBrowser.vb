' Wraps the main form's tab control and its per-tab web browsers so that every instance member
' reads or writes whichever tab is current through Form1 and webTab, holding no state of its own.
' The user agent is process-wide and is set through urlmon session options. Store___UserAgent must
' run once to capture the session default before an empty value can restore it. Navigate reapplies
' the agent typed into FormUserAgent before each load. Document-completed notification uses one
' shared event, so handlers added through any instance all fire when Document___Completed is
' called.
Imports System.Runtime.InteropServices
Imports System.Text
Imports cytology2.Std

Public Class TabBrowser

      'U/A（ユーザーエージェント）を変更するのに必要
      Private Const URLMON_OPTION_USERAGENT As Integer = &H10000001

      '☆WEBブラウザのoption変更
  <DllImport("urlmon.dll", CharSet:=CharSet.Ansi)> _
  Private Shared Function UrlMkSetSessionOption(ByVal dwOption As Integer, ByVal pBuffer As String, ByVal dwBufferLength As Integer, ByVal dwReserved As Integer) As Integer

  End Function
  <DllImport("urlmon.dll", CharSet:=CharSet.Ansi)> _
  Private Shared Function UrlMkGetSessionOption(ByVal dwOption As Integer, ByVal pBuffer As StringBuilder, ByVal dwBufferLength As Integer, ByRef pdwBufferLengthOut As Integer, ByVal dwReserved As Integer) As Integer

  End Function


  ''' <summary>
  ''' The shared notification flag follows the handlers: it is set while any handler is added.
  ''' </summary>
  Public Sub New()
    e_DocumentCompletedEvent_Enable = e_DocumentCompletedEventEvent IsNot Nothing
  End Sub

  ''' <summary>
  ''' Reads the selected page of TabControl1, while the browser and storage members below locate the
  ''' tab with webTab.currentIndex().
  ''' </summary>
  Public Property TabText() As String
    Get
      Return Form1.TabControl1.SelectedTab.Text
    End Get
    Set(ByVal value As String)
      Form1.TabControl1.SelectedTab.Text = value
    End Set
  End Property
  Public Property WebBrowser() As ExWebBrowser
    Get
      Return Form1.webTab.WebBrowser(Form1.webTab.currentIndex())
    End Get
    Set(ByVal value As ExWebBrowser)
      Form1.webTab.WebBrowser(Form1.webTab.currentIndex()) = value
    End Set
  End Property
  Public ReadOnly Property TabCount() As Integer
    Get
      Return Form1.webTab.TabCount
    End Get
  End Property

  '代入と実体の境目です
  Default Public Property [StrageInteger](ByVal num As Integer) As Integer
    Get
      Return Form1.webTab.strageInteger(Form1.webTab.currentIndex(), num)
    End Get
    Set(ByVal value As Integer)
      Form1.webTab.strageInteger(Form1.webTab.currentIndex(), num) = value
    End Set
  End Property

    ''' <summary>
    ''' Same per-tab storage for strings, but not a default property, so it must be named when used.
    ''' </summary>
    Public Property [StrageString](ByVal num As Integer) As String
      Get
        Return Form1.webTab.strageString(Form1.webTab.currentIndex(), num)
      End Get
      Set(ByVal value As String)
        Form1.webTab.strageString(Form1.webTab.currentIndex(), num) = value
      End Set
    End Property


  Public Sub TabAdd()
    Form1.tabPageAdd()
  End Sub

  Public Sub TabClose()
    Form1.tabPageClose(Form1.webTab.currentIndex())
  End Sub
  Public Sub TabNext()

      With Form1.TabControl1
        If .TabCount < 2 Then Return
        ' Wraps when the selection is second to last, so with four tabs the order is 0, 1, 2, 0
        ' and this method never selects the last page.
        If .SelectedIndex = .TabCount - 2 Then
          .SelectedIndex = 0
        Else
          .SelectedIndex += 1
        End If
      End With
    End Sub

    Shared defaultUserAgent As String
    Public Sub Navigate(ByVal address As String)
    ' Reapplies the agent from the form's text box before every load; an empty box restores the
    ' captured default.
    TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        Form1.webTab.TextUrl(Form1.webTab.currentIndex()).Text = address
        Form1.webTab.WebBrowser(Form1.webTab.currentIndex()).Navigate(address)
    End Sub

    Public Shared Property UserAgent() As String
      Get
        Dim pdwBufferLengthOut As Integer
        'UserAgent文字列を格納するためのStringBuilder
        Dim sb As New StringBuilder(512)
        sb.Length = 512
        UrlMkGetSessionOption(URLMON_OPTION_USERAGENT, sb,
                            sb.Length, pdwBufferLengthOut, 0)
        Return sb.ToString()
      End Get
      Set(ByVal value As String)

        ' Restores defaultUserAgent, which stays Nothing until Store___UserAgent has run, so
        ' reading its Length would throw before then.
        If value = "" Then
          UrlMkSetSessionOption(URLMON_OPTION_USERAGENT,
                              defaultUserAgent, defaultUserAgent.Length, 0)
          FormUserAgent.TextUserAgentSelect.Text = ""
        Else
          UrlMkSetSessionOption(URLMON_OPTION_USERAGENT,
                              value, value.Length, 0)
          ' Mirrors the applied agent into the form's text box so the box and the session stay in
          ' step.
          FormUserAgent.TextUserAgentSelect.Text = value
        End If

      End Set
    End Property
    ''' <summary>
    ''' Must run before any change to the agent so that the captured value is the session's own
    ''' default; the getter is read twice, once for the field and once for the display.
    ''' </summary>
    Friend Shared Sub Store___UserAgent()
      defaultUserAgent = UserAgent()
            FormUserAgent.TextOriginalUserAgent.Text = UserAgent()
    End Sub

    Private Shared Event e_DocumentCompletedEvent As EventHandler
    Shared e_DocumentCompletedEvent_Enable As Boolean
    Friend Shared Sub Document___Completed()
        ' Raised only while the flag is set, that is while a handler is added.
        If Not e_DocumentCompletedEvent_Enable Then Return
        ' The sender is a new TabBrowser, which handlers can use only as a view of whichever tab
        ' is current.
        RaiseEvent e_DocumentCompletedEvent(New TabBrowser, New EventArgs)
    End Sub
    Public Sub DocumentCompletedEventAdd(ByVal eh As EventHandler)
        ' Instance method on a shared event: handlers added through any instance join one list.
        AddHandler e_DocumentCompletedEvent, eh
        e_DocumentCompletedEvent_Enable = True
    End Sub
    Public Sub DocumentCompletedEventRemove(ByVal eh As EventHandler)
        RemoveHandler e_DocumentCompletedEvent, eh
        ' Recomputes the flag from the event's backing delegate, so it clears only when the last
        ' handler is removed.
        e_DocumentCompletedEvent_Enable = e_DocumentCompletedEventEvent IsNot Nothing
    End Sub


End Class
