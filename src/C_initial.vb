''' <summary>
''' Holds position and size values, text-panel layout and captions, and input and browser options,
''' and stores them as XML with XmlSerializer in a file under Form1.cytology2Directory.
''' XmlSerializer reads and writes only public members, so the public e_ fields are what reach the
''' file; the Friend properties wrap them for code in this assembly. Load fills an instance at
''' startup, either from the file or with defaults from resetInit. Save writes the instance it is
''' given back to the same path, replacing the previous file.
''' </summary>
Public Class C_initial
    Public e_top As Integer
    Public e_left As Integer
    Public e_width As Integer
    Public e_height As Integer
    Public e_textEditer As Integer
    ''' <summary>
    ''' Captions for the text-panel buttons; e_strPanelStr holds the text sent for the caption at
    ''' the same index, so it needs at least as many entries as this array. Both start as empty
    ''' arrays, so Length is 0 when nothing was loaded.
    ''' </summary>
    Public e_strPanelName() As String = New String() {}
    Public e_strPanelStr() As String = New String() {}

    Public e_strPanelDirection As Boolean
    Public e_strPanelAddEnter As Boolean
    Public e_strPanelTopmost As Boolean
    Public e_strPanelButtonsize As Boolean
    Public e_strPanelButtonsizeW As Integer
    Public e_strPanelButtonsizeH As Integer
    Public e_strPanelWidth As Integer
    Public e_strPanelHeight As Integer
    ''' <summary>
    ''' C_strPanelTB.getHwnd reads this as 0 to 8. Values 0-2 anchor on the browser's left edge, 3-5
    ''' on its middle and 6-8 on its right edge. Within each group of three, the anchor runs top,
    ''' middle, bottom.
    ''' </summary>
    Public e_strPanelReference As Integer
    Public e_strPanelOffsetX As Integer
    Public e_strPanelOffsetY As Integer

    Public e_userAgentDescription() As String = New String() {}
    Public e_userAgentBody() As String = New String() {}

    Public e_strIme As Integer

    Public e_settingDwm As Boolean
    Public e_settingEmergency As Boolean
    Public e_settingExternalWebBrowser As String
    Public e_settingExternalWebBrowserAction As Integer

    Friend Sub New()
    End Sub

    Friend Property TextEditor() As Integer
        Get
            Return e_textEditer
        End Get
        Set(ByVal value As Integer)
            e_textEditer = value
        End Set
    End Property

    Friend Property Top() As Integer
        Get
            Return e_top
        End Get
        Set(ByVal value As Integer)
            e_top = value
        End Set
    End Property

    Friend Property Left() As Integer
        Get
            Return e_left
        End Get
        Set(ByVal value As Integer)
            e_left = value
        End Set
    End Property

    Friend Property Width() As Integer
        Get
            Return e_width
        End Get
        Set(ByVal value As Integer)
            e_width = value
        End Set
    End Property

    Friend Property Height() As Integer
        Get
            Return e_height
        End Get
        Set(ByVal value As Integer)
            e_height = value
        End Set
    End Property

    Friend Property strPanelDirection() As Boolean
        Get
            Return e_strPanelDirection
        End Get
        Set(ByVal value As Boolean)
            e_strPanelDirection = value
        End Set
    End Property

    Friend Property strPanelAddEnter() As Boolean
        Get
            Return e_strPanelAddEnter
        End Get
        Set(ByVal value As Boolean)
            e_strPanelAddEnter = value
        End Set
    End Property

    Friend Property strPanelTopmost() As Boolean
        Get
            Return e_strPanelTopmost
        End Get
        Set(ByVal value As Boolean)
            e_strPanelTopmost = value
        End Set
    End Property

    Friend Property strPanelButtonsize() As Boolean
        Get
            Return e_strPanelButtonsize
        End Get
        Set(ByVal value As Boolean)
            e_strPanelButtonsize = value
        End Set
    End Property

    Friend Property strPanelButtonsizeW() As Integer
        Get
            Return e_strPanelButtonsizeW
        End Get
        Set(ByVal value As Integer)
            ' Clamps into 10..400, so 500 is stored as 400 and 5 as 10. Values read by
            ' XmlSerializer go straight into the public field and skip this check; the height
            ' setter below does the same with 10..200.
            If value > 400 Then value = 400 Else If value < 10 Then value = 10
            e_strPanelButtonsizeW = value
        End Set
    End Property

    Friend Property strPanelButtonsizeH() As Integer
        Get
            Return e_strPanelButtonsizeH
        End Get
        Set(ByVal value As Integer)
            If value > 200 Then value = 200 Else If value < 10 Then value = 10
            e_strPanelButtonsizeH = value
        End Set
    End Property

    Friend Property strPanelWidth() As Integer
        Get
            Return e_strPanelWidth
        End Get
        Set(ByVal value As Integer)
            e_strPanelWidth = value
        End Set
    End Property

    Friend Property strPanelHeight() As Integer
        Get
            Return e_strPanelHeight
        End Get
        Set(ByVal value As Integer)
            e_strPanelHeight = value
        End Set
    End Property

    Friend Property strPanelReference() As Integer
        Get
            Return e_strPanelReference
        End Get
        Set(ByVal value As Integer)
            e_strPanelReference = value
        End Set
    End Property

    Friend Property strPanelOffsetX() As Integer
        Get
            Return e_strPanelOffsetX
        End Get
        Set(ByVal value As Integer)
            e_strPanelOffsetX = value
        End Set
    End Property

    Friend Property strPanelOffsetY() As Integer
        Get
            Return e_strPanelOffsetY
        End Get
        Set(ByVal value As Integer)
            e_strPanelOffsetY = value
        End Set
    End Property

    Friend Property strIme() As Integer
        Get
            Return e_strIme
        End Get
        Set(ByVal value As Integer)
            e_strIme = value
        End Set
    End Property

    Friend Property settingDwm() As Boolean
        Get
            Return e_settingDwm
        End Get
        Set(ByVal value As Boolean)
            e_settingDwm = value
        End Set
    End Property

    Friend Property settingEmergency() As Boolean
        Get
            Return e_settingEmergency
        End Get
        Set(ByVal value As Boolean)
            e_settingEmergency = value
        End Set
    End Property

    Friend Property settingExternalWebBrowser() As String
        Get
            Return e_settingExternalWebBrowser
        End Get
        Set(ByVal value As String)
            e_settingExternalWebBrowser = value
        End Set
    End Property

    Friend Property settingExternalWebBrowserAction() As Integer
        Get
            Return e_settingExternalWebBrowserAction
        End Get
        Set(ByVal value As Integer)
            e_settingExternalWebBrowserAction = value
        End Set
    End Property

    Friend Sub Load(ByRef loadClass As C_initial)
        ' Holding Shift, Ctrl and Alt together while Load runs offers a reset, with No as the
        ' default button. Yes applies resetInit and returns without reading the file.
        If My.Computer.Keyboard.ShiftKeyDown AndAlso My.Computer.Keyboard.CtrlKeyDown AndAlso My.Computer.Keyboard.AltKeyDown Then
            If MessageBox.Show(Form1, "Shift+Ctrl+Altで起動されました。設定を初期化しますか?" & vbCrLf &
                               "この処理でアドインプログラムとURLリストは削除されません。", Form1.APPNAME,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) =
                Windows.Forms.DialogResult.Yes Then resetInit() : Exit Sub
        End If
        Dim xml As String = Form1.cytology2Directory & "\" & Form1.INITXMLFILE
        If System.IO.File.Exists(xml) Then
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(C_initial))
            ' The stream is opened before the Try, so an I/O error while opening the file
            ' propagates to the caller instead of falling back to defaults.
            Dim loadStream As New System.IO.FileStream(xml, System.IO.FileMode.Open)
            Try
                ' On success the caller's variable is replaced by the newly deserialized object,
                ' which is why loadClass is ByRef; Me itself is not changed.
                loadClass = CType(serializer.Deserialize(loadStream), C_initial)
            Catch ex As InvalidOperationException
                ' A broken file gets the same defaults as a missing one.
                resetInit()
            Finally
                ' Closing in Finally releases the file on both paths, so a later Save that opens
                ' it with FileMode.Create is not blocked by this handle.
                loadStream.Close()
            End Try
        Else
            ' Defaults go into this instance while loadClass stays as passed; calling
            ' initial.Load(initial) makes the two the same object.
            resetInit()
        End If
    End Sub 'Load

    ''' <summary>
    ''' Resets only the panel, IME and browser options. Position, size, text editor, captions and
    ''' strings, panel width and height, reference and offsets keep their current values. Assigning
    ''' through the properties runs the clamps, which 70 and 20 already satisfy.
    ''' </summary>
    Private Sub resetInit()
        strPanelDirection = True
        strPanelAddEnter = True
        strPanelTopmost = True
        strPanelButtonsize = True
        strPanelButtonsizeW = 70
        strPanelButtonsizeH = 20
        strIme = 0
        settingDwm = False
        settingEmergency = False
        settingExternalWebBrowser = ""
        settingExternalWebBrowserAction = 0
    End Sub

    ''' <summary>
    ''' Serializes saveClass, not Me. FileMode.Create truncates an existing file, so a failure
    ''' during Serialize can leave a partial file, which the next Load then handles like any
    ''' unreadable file.
    ''' </summary>
    Friend Sub Save(ByVal saveClass As C_initial)
        Dim xml As String = Form1.cytology2Directory & "\" & Form1.INITXMLFILE
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(C_initial))
        Try
            Using stream As New System.IO.FileStream(xml, System.IO.FileMode.Create)
                If stream IsNot Nothing Then serializer.Serialize(stream, saveClass)
            End Using
        Catch ex As Exception
            ' A failure to write is told, as the settings are lost.
            MessageBox.Show(Form1, "設定を保存できませんでした" & vbCrLf & ex.Message, Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub 'Save

End Class 'C_initial
