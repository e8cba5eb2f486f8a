' Clears the browser URL history through the Windows URL history COM service as soon as an
' instance is constructed. The nested interfaces and structure describe the native method tables
' and record layout for COM interop. UrlHistoryImpl is a COM-imported class, so constructing it
' makes the runtime create the native object for its class identifier. The constructor creates
' that object, calls ClearHistory through the IUrlHistoryStg2 binding, and then releases the
' runtime callable wrapper so the native reference is dropped without waiting for garbage
' collection.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Partial Public Class Class_cacheClear
    ''' <summary>
    ''' InterfaceIsIUnknown makes each call go by its slot position in the native table, so the
    ''' declaration order below must match the native interface. The Guid is the interface
    ''' identifier the runtime requests when casting the object to this interface.
    ''' </summary>
    <ComImport(), Guid("AFA0DC11-C313-11D0-831A-00C04FD5AE38"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Private Interface IUrlHistoryStg2
        Inherits IUrlHistoryStg

        ' COM interop gives this interface's native table only the members declared here, so the
        ' IUrlHistoryStg members are declared again, first and in their order.
        Shadows Sub AddUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pocsTitle As String, ByVal dwFlags As UInt32)
        Shadows Sub DeleteUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByVal dwFlags As UInt32)
        Shadows Sub QueryUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByVal dwFlags As UInt32, ByRef lpSTATURL As STATURL)
        Shadows Sub BindToObject(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByRef riid As Guid, <MarshalAs(UnmanagedType.IUnknown)> ByRef ppvOut As Object)
        ''' <summary>
        ''' The marshaller wraps the returned native pointer in a runtime wrapper typed as
        ''' IEnumSTATURL.
        ''' </summary>
        Shadows Function EnumUrls() As IEnumSTATURL
        'IUrlHistoryStg2 Methods
Sub AddUrlAndNotify(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pocsTitle As String, ByVal dwFlags As UInt32, <MarshalAs(UnmanagedType.Bool)> ByVal fWriteHistory As Boolean, <MarshalAs(UnmanagedType.IUnknown)> ByVal poctNotify As Object, <MarshalAs(UnmanagedType.IUnknown)> ByVal punkISFolder As Object)
        ''' <summary>
        ''' ClearHistory sits after AddUrlAndNotify to match its native slot, and the constructor
        ''' reaches it through this slot.
        ''' </summary>
        Sub ClearHistory()
    End Interface

    <ComImport(), Guid("3C374A42-BAE4-11CF-BF7D-00AA006946EE"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Private Interface IEnumSTATURL

        ''' <summary>
        ''' PreserveSig hands back the native HRESULT as the UInt32 result instead of turning
        ''' failure codes into exceptions.
        ''' </summary>
        <PreserveSig()> Function [Next](ByVal celt As UInt32, <Out()> ByVal rgelt As STATURL, <Out()> ByVal pceltFetched As UInt32) As UInt32

        Sub Skip(ByVal celt As UInt32)

        Sub Reset()

        Sub Clone(<Out()> ByVal ppenum As IEnumSTATURL)

        Sub SetFilter(<MarshalAs(UnmanagedType.LPWStr)> ByVal poszFilter As String, ByVal dwFlags As UInt32)

    End Interface

    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order, so the native side finds them at
    ''' the offsets it expects. The two strings are marshalled as pointers to wide-character
    ''' strings.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STATURL

        ''' <summary>
        ''' Because this field is shared, it is not part of the marshalled layout. It holds the
        ''' marshalled byte size, computed once from that layout.
        ''' </summary>
        Public Shared SIZEOF_STATURL As UInt32 = CType(Marshal.SizeOf(GetType(STATURL)), UInt32)
        Public cbSize As UInt32
        <MarshalAs(UnmanagedType.LPWStr)> Public pwcsUrl As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pwcsTitle As String
        Public ftLastVisited As System.Runtime.InteropServices.ComTypes.FILETIME
        Public ftLastUpdated As System.Runtime.InteropServices.ComTypes.FILETIME
        Public ftExpires As System.Runtime.InteropServices.ComTypes.FILETIME
        Public dwFlags As UInt32
    End Structure


    ''' <summary>
    ''' ComImport with this class identifier makes New create the native COM object rather than a
    ''' managed one. The empty InternalCall bodies are not run, because calls go through the COM
    ''' interface.
    ''' </summary>
    <ComImport(), Guid("3C374A40-BAE4-11CF-BF7D-00AA006946EE")> _
Private Class UrlHistoryImpl
        Implements IUrlHistoryStg2
        'IUrlHistoryStg2
        <MethodImpl(MethodImplOptions.InternalCall)> _
        Public Sub ClearHistory() Implements IUrlHistoryStg2.ClearHistory
        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)> _
        Private Sub AddUrlAndNotify(ByVal pocsUrl As String, ByVal pocsTitle As String, ByVal dwFlags As UInt32, ByVal fWriteHistory As Boolean, ByVal poctNotify As Object, ByVal punkISFolder As Object) Implements IUrlHistoryStg2.AddUrlAndNotify
        End Sub
        'IUrlHistoryStg
        <MethodImpl(MethodImplOptions.InternalCall)> Private Sub AddUrl(ByVal pocsUrl As String, ByVal pocsTitle As String, ByVal dwFlags As UInt32) Implements IUrlHistoryStg.AddUrl, IUrlHistoryStg2.AddUrl
        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)> Private Sub DeleteUrl(ByVal pocsUrl As String, ByVal dwFlags As UInt32) Implements IUrlHistoryStg.DeleteUrl, IUrlHistoryStg2.DeleteUrl
        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)> Private Sub QueryUrl(ByVal pocsUrl As String, ByVal dwFlags As UInt32, ByRef lpSTATURL As STATURL) Implements IUrlHistoryStg.QueryUrl, IUrlHistoryStg2.QueryUrl
        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)> Private Sub BindToObject(ByVal pocsUrl As String, ByRef riid As Guid, ByRef ppvOut As Object) Implements IUrlHistoryStg.BindToObject, IUrlHistoryStg2.BindToObject
        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)> Private Function EnumUrls() As IEnumSTATURL Implements IUrlHistoryStg.EnumUrls, IUrlHistoryStg2.EnumUrls
        End Function
    End Class

    ''' <summary>
    ''' Clearing happens during construction, so creating an instance is the whole operation. A COM
    ''' failure during creation or ClearHistory surfaces as an exception from New.
    ''' </summary>
    Public Sub New()
        'インスタンスの生成
        Dim historyStg As UrlHistoryImpl = New UrlHistoryImpl()
        'キャッシュの削除
        historyStg.ClearHistory()
        '後処理
        If Marshal.IsComObject(historyStg) Then
            ' Releases the wrapper's reference immediately rather than at finalization. The
            ' IsComObject check skips the call when the instance is not a COM wrapper, since
            ' ReleaseComObject rejects such objects.
            Marshal.ReleaseComObject(historyStg)
        End If
    End Sub
End Class
