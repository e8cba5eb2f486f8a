' Switches desktop composition on or off through the DwmEnableComposition export of dwmapi.dll,
' but only when getWindowsVersion puts the OS in category 3 or 4. getWindowsVersion turns the
' platform and the major and minor numbers of Environment.OSVersion into a small category code.
Imports System.Runtime.InteropServices

''' <summary>
''' Desktop Window Manager(Dwm) その他の機能
''' </summary>
Public Class C_dwm
    ''' <summary>
    ''' These 0 and 1 values are the action codes passed to DwmEnableComposition.
    ''' </summary>
    Private ReadOnly DWM_EC_DISABLECOMPOSITION As IntPtr = New IntPtr(0)
    Private ReadOnly DWM_EC_ENABLECOMPOSITION As IntPtr = New IntPtr(1)

    ''' <summary>
    ''' The returned IntPtr is ignored by ControlAero, so True means only that the call did not
    ''' throw.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="DwmEnableComposition")> _
    Private Shared Function Win32DwmEnableComposition(uCompositionAction As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Aeroをオンオフする
    ''' </summary>
    ''' <param name="flag">true : オン, false : オフ</param>
    ''' <returns>成功時True, 失敗時false </returns>
    Public Function ControlAero(flag As Boolean) As Boolean
        ' Categories 1, 2 and 5 return False at once without calling into dwmapi.dll.
        Dim ret As Integer = getWindowsVersion()
        ' WindowsVista及びWindows7だけを対象とする
        If ret <> 3 AndAlso ret <> 4 Then
            Return False
        End If
        Try
            If flag Then
                Win32DwmEnableComposition(DWM_EC_ENABLECOMPOSITION)
            Else
                Win32DwmEnableComposition(DWM_EC_DISABLECOMPOSITION)
            End If
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' OSのバージョンの情報を得る
    ''' </summary>
    ''' <returns>
    ''' 不明1 Win95 Win98 WinMe   
    ''' Win2000 WinXp Win2003  2 
    ''' Vista  3
    ''' Win7   4 
    ''' Win8   5
    ''' </returns>
    Public Function getWindowsVersion() As Integer
        ' OSのバージョンを取得する
        Dim os As OperatingSystem = Environment.OSVersion
        ' カテゴリ
        Dim category As Integer
        ' バージョン(現在5まで)
        Dim versionName As String = "不明"
        ' 不明と返す
        category = 1
        ' The category starts at 1 and stays 1 for 9x platforms and for NT 4; major 5 gives 2 for
        ' every minor number.
        Select Case os.Platform
            Case PlatformID.Win32Windows
                If os.Version.Major = 4 Then
                    Select Case os.Version.Minor
                        Case 0
                            versionName = "Windows 95"
                            category = 1
                        Case 10
                            versionName = "Windows 98"
                            category = 1
                        Case 90
                            versionName = "Windows Me"
                            category = 1
                    End Select
                End If
            Case PlatformID.Win32NT
                If os.Version.Major = 4 Then
                    versionName = "Windows NT 4.0"
                    category = 1
                ElseIf os.Version.Major = 5 Then
                    category = 2
                    Select Case os.Version.Minor
                        Case 0
                            versionName = "Windows 2000"
                            category = 2
                        Case 1
                            versionName = "Windows XP"
                            category = 2
                        Case 2
                            versionName = "Windows Server 2003"
                            category = 2
                    End Select
                ElseIf os.Version.Major = 6 Then
                    ' Setting 3 before the minor check means other 6.x minors still count as 3:
                    ' 6.1 gives 4, 6.2 gives 5 and 6.3 gives 3, while a major above 6 stays at 1.
                    category = 3
                    Select Case os.Version.Minor
                        Case 0
                            versionName = "Windows Vista"
                            category = 3
                        Case 1
                            versionName = "Windows 7"
                            category = 4
                        Case 2
                            versionName = "Windows 8"
                            category = 5
                    End Select
                End If
        End Select

        Return category
    End Function

End Class
