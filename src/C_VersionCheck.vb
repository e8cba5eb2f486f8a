Imports System.Net
Imports System.Net.NetworkInformation

''' <summary>
''' Creating an instance schedules one silent check (mode 0) about one second later; versionCheck
''' can also be called directly with mode 1 for a check the user asked for.
''' </summary>
Public Class C_VersionCheck
    'このプログラムの配布場所
    Private Const VERUPURL As String = "https://updates.example/application/vercheck.php"
    ''' <summary>
    ''' Sent as the software query parameter, together with the running ProductVersion, so the
    ''' server can answer for this program and version.
    ''' </summary>
    Private Const SOFTWARENAME As String = "cytology2"

    '一度だけのバージョンアップチェック用のタイマコントロール
    Dim TimerVersionCheck As New Timer

    'New時に起動されるinstanceコンストラクタ
    Public Sub New()
        'TimerVersionCheckタイマオブジェクト作成
        '初期化と同時に1000ミリ秒後にキック
        '一度だけキックさせる（Enabled=Falseが必要）
        '２重登録を回避
        RemoveHandler TimerVersionCheck.Tick, AddressOf Me.TimerVersionCheck_Tick
        ' Removing before adding keeps at most one subscription, so each tick calls
        ' TimerVersionCheck_Tick once.
        AddHandler TimerVersionCheck.Tick, AddressOf Me.TimerVersionCheck_Tick
        Me.TimerVersionCheck.Interval = 1000
        ' Enabling starts the countdown; the first Tick arrives after about 1000 ms.
        Me.TimerVersionCheck.Enabled = True

    End Sub

    '初期化後1秒後ののバージョンチェック用
    Private Sub TimerVersionCheck_Tick( _
    ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Form起動後一度だけ処理したいので停止する
        Me.TimerVersionCheck.Enabled = False
        ' The timer is stopped and detached before the check, which may block on the network and
        ' on a message box, so the check runs only once per instance.
        RemoveHandler TimerVersionCheck.Tick, AddressOf Me.TimerVersionCheck_Tick

        ' Mode 0 keeps the startup check quiet unless a newer version is reported.
        Me.versionCheck(0)

    End Sub

    'バージョンチェック
    'mode=0 更新がある場合にのみ通知、ユーザーの操作を必要としない。一度しか起動されない。
    'mode=1 操作に応答、更新があれば自動バージョンアップ、更新が見つからない場合は通知を行う。
    Friend Sub versionCheck(ByVal mode As Integer)

        ' Upper bound 10 gives 11 slots, one per line of the server answer; all 11 are passed to
        ' the updater.
        Dim newversion(10) As String
        Dim cnt As Integer = 0

        ' Without a network no request is made; only mode 1 tells the user.
        If NetworkInterface.GetIsNetworkAvailable = True Then

            'インターネットに接続されている場合

            Try
                'WebClient オブジェクト作成
                Using wc As New WebClient()

                'ダウンロードしたファイルのデータ(stream)を取得する
                Using st As IO.Stream = _
                    wc.OpenRead( _
                        VERUPURL + "?software=" + SOFTWARENAME + _
                        "&version=" + System.Windows.Forms.Application.ProductVersion)

                'streamを使用し、読み込む
                Dim sr As New IO.StreamReader( _
                    st, _
                    System.Text.Encoding.GetEncoding("utf-8"))

                ' Clearing every slot makes lines the server did not send appear as empty strings
                ' in the updater's argument list.
                For i As Integer = 0 To newversion.Length - 1
                    newversion(i) = ""
                Next

                ' Each trimmed line goes into the next slot in order; a twelfth line would index
                ' past slot 10 and throw, which the Catch handles like any other failure.
                While sr.Peek() >= 0
                    'バージョンアップファイルの配布場所URLを取得
                    newversion(cnt) = Trim(sr.ReadLine)
                    cnt += 1
                End While

                'ダウンロード参照開放処理
                End Using
                End Using
                ' An empty answer holds no version, so it is not taken for a new one.
                If newversion(0) = "" Then Throw New IO.InvalidDataException("empty answer")

                ' A first line of "0" means no newer version; any other non-empty first line is
                ' taken as an update and offered to the user.
                If newversion(0) <> "0" Then
                    '新しいバージョンが見つかった場合
                    If MessageBox.Show(Form1, _
                                           "サイトロジー2の新しいバージョンが見つかりました。バージョンアップしますか?", _
                                           Form1.APPNAME, _
                                           MessageBoxButtons.YesNo, _
                           System.Windows.Forms.MessageBoxIcon.Information) _
                           = DialogResult.Yes Then
                        'バージョンアップ実行が指定された場合
                        'バージョンアップツールを起動する
                        Dim runtarget As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vck.exe")
                        'パラメータに自身のバージョン、取得したインターネット上のバージョン、該当するバージョンファイル
                        'log.txt(差分) 本体ファイル　を渡す。
                        Process.Start(runtarget, "currentversion=" + Windows.Forms.Application.ProductVersion + " " + _
                                                             newversion(0) + " " + _
                                                             newversion(1) + " " + _
                                                             newversion(2) + " " + _
                                                             newversion(3) + " " + _
                                                             newversion(4) + " " + _
                                                             newversion(5) + " " + _
                                                             newversion(6) + " " + _
                                                             newversion(7) + " " + _
                                                             newversion(8) + " " + _
                                                             newversion(9) + " " + _
                                                             newversion(10))
                    End If
                Else
                    ' Being up to date is reported only when the user asked (mode 1).
                    If mode = 1 Then
                        '新しいバージョンが無い場合
                        MessageBox.Show(Form1, _
                                               "現在のバージョンは最新です。", _
                                               Form1.APPNAME, _
                                               MessageBoxButtons.OK, _
                               System.Windows.Forms.MessageBoxIcon.Information)
                    End If
                End If

            Catch ex As Exception
                ' Any failure inside the Try, such as the request, the empty-answer check, too
                ' many lines or starting vck.exe, is silent in mode 0 and shown in mode 1.
                If mode = 1 Then
                    MessageBox.Show(Form1, _
                                           "最新バージョン情報は取得できませんでした。しばらく時間を置いてからお試しください。", _
                                           Form1.APPNAME, _
                                           MessageBoxButtons.OK, _
                           System.Windows.Forms.MessageBoxIcon.Information)
                End If
            End Try

        Else
            ' Mode 1 warns that a connection is needed; mode 0 stays silent.
            If mode = 1 Then
                MessageBox.Show(Form1, _
                                       "最新バージョンを確認するにはインターネットに接続されている必要があります。", _
                                       Form1.APPNAME, _
                                       MessageBoxButtons.OK, _
                           System.Windows.Forms.MessageBoxIcon.Exclamation)

            End If
        End If

    End Sub

End Class
