Imports System.Runtime.InteropServices

Partial Public Class Class_cacheClear
    ''' <summary>
    ''' The base of IUrlHistoryStg2. Members are in native table order.
    ''' </summary>
    <ComImport(), Guid("3C374A41-BAE4-11CF-BF7D-00AA006946EE"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Private Interface IUrlHistoryStg
        ''' <summary>
        ''' COM calls these members by their slot after IUnknown's three, so they must keep this
        ''' order with nothing inserted between them; a moved member would call a different native
        ''' method.
        ''' </summary>
        Sub AddUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pocsTitle As String, ByVal dwFlags As UInt32)
        Sub DeleteUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByVal dwFlags As UInt32)
        ''' <summary>
        ''' The result is written into lpSTATURL by reference; PreserveSig is not set, so a failing
        ''' HRESULT is raised as an exception.
        ''' </summary>
        Sub QueryUrl(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByVal dwFlags As UInt32, ByRef lpSTATURL As STATURL)
        Sub BindToObject(<MarshalAs(UnmanagedType.LPWStr)> ByVal pocsUrl As String, ByRef riid As Guid, <MarshalAs(UnmanagedType.IUnknown)> ByRef ppvOut As Object)
        Function EnumUrls() As IEnumSTATURL
    End Interface
End Class
