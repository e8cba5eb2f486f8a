Imports System.Net
Imports System.Text

Imports System.IO
Public Class WebFtp

    ''' <summary>
    ''' Connection settings read by both request builders at call time, so a changed property
    ''' affects only transfers started afterwards.
    ''' </summary>
    Private e_host, e_username, e_password As String
    Private e_directory, e_remotefilename As String
    ''' <summary>
    ''' Defaults to False, so unless Pasv is set each request runs in active mode, because the
    ''' builders always assign UsePassive explicitly.
    ''' </summary>
    Private e_pasv As Boolean
    ''' <summary>
    ''' ftp host
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Host() As String
        Get
            Return e_host
        End Get
        Set(ByVal value As String)
            ' Strips surrounding whitespace and then any leading or trailing '/', so the URI join
            ' below can add its own separators; a Nothing value throws here.
            e_host = value.Trim().Trim("/")
        End Set
    End Property
    ''' <summary>
    ''' ftp username
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Username() As String
        Get
            Return e_username
        End Get
        Set(ByVal value As String)
            ' Same whitespace-and-slash trimming as the host, so a username beginning or ending
            ' with '/' is stored without those characters.
            e_username = value.Trim().Trim("/")
        End Set
    End Property
    ''' <summary>
    ''' ftp password
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            Return e_password
        End Get
        Set(ByVal value As String)
            ' The password goes through the same trimming, so leading or trailing '/' characters
            ' are removed before it reaches the credentials.
            e_password = value.Trim().Trim("/")
        End Set
    End Property
    ''' <summary>
    ''' ftp directory
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Directory() As String
        Get
            Return e_directory
        End Get
        Set(ByVal value As String)
            e_directory = value.Trim().Trim("/")
        End Set
    End Property
    ''' <summary>
    ''' loading file name(include subdirectory)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RemoteFilename() As String
        Get
            Return e_remotefilename
        End Get
        Set(ByVal value As String)
            ' Only whitespace is trimmed here; any '/' in the name is kept and passed straight
            ' into the request URI.
            e_remotefilename = value.Trim()
        End Set
    End Property
    ''' <summary>
    ''' use pasv
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Pasv() As Boolean
        Get
            Return e_pasv
        End Get
        Set(ByVal value As Boolean)
            e_pasv = value
        End Set
    End Property

    ''' <summary>
    ''' upload file to ftp (Blocking method)
    ''' </summary>
    ''' <param name="localFilepath">local filename (include path)</param>
    ''' <returns>success:uploaded bytes / fail：-1</returns>
    ''' <remarks></remarks>
    Public Function UploadFile(ByVal localFilepath As String) As Integer
        ' Counts bytes actually written to the FTP data stream; an empty local file therefore
        ' returns 0 on success, which callers must not confuse with the -1 failure value.
        Dim uploaded As Integer = 0
        Try
            Dim ftpReq As FtpWebRequest = Nothing
            ' The builder reports a malformed URI as False rather than throwing, so this is the
            ' only failure that happens before any connection is attempted.
            If (FtpWebRequestUpload(ftpReq) = False) Then
                Return -1
            End If

            ' The request stream is opened before the local file, so a missing or locked local
            ' file is only detected after the server connection exists; the exception reaches the
            ' Catch and gives -1.
            Using reqStream As Stream = ftpReq.GetRequestStream()
            Using sourceStream As New FileStream(localFilepath, FileMode.Open, FileAccess.Read)
            Dim buffer(1023) As Byte
            Do While (True)
                ' Copies in 1024-byte chunks; a 2500-byte file takes reads of 1024, 1024 and 452,
                ' then a 0 read ends the loop with uploaded = 2500. Integer overflow past about 2
                ' GB raises an exception, which also ends in -1.
                Dim readcount As Integer = sourceStream.Read(buffer, 0, buffer.Length)
                If (readcount = 0) Then
                    Exit Do
                Else
                    reqStream.Write(buffer, 0, readcount)
                    uploaded += readcount
                End If
            Loop


            End Using
            End Using

            ' The request stream must be closed by the Using blocks above before GetResponse,
            ' since closing it finishes the data transfer and lets the server send its final
            ' reply.
            Dim ftpResp As FtpWebResponse = ftpReq.GetResponse()
            Dim StatusCode As Integer = ftpResp.StatusCode
            ftpResp.Close()

            ' Only 226 ClosingData counts as success; any other final status, even a positive one,
            ' returns -1.
            If StatusCode = FtpStatusCode.ClosingData Then
                Return uploaded
            End If

            Return -1
        Catch ex As Exception
            ' All errors, including FTP protocol errors raised as WebException, are swallowed and
            ' reported only as -1.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' upload string to ftp (Blocking method)
    ''' </summary>
    ''' <param name="localStr">string content</param>
    ''' <returns>success:uploaded bytes / fail：-1</returns>
    ''' <remarks></remarks>
    Public Function UploadStrings(ByVal localStr As String) As Integer
        ' Same contract as UploadFile, but the count is in UTF-8 bytes, not characters: the string
        ' "é" uploads 2 bytes and returns 2.
        Dim uploaded As Integer = 0
        Try
            Dim ftpReq As FtpWebRequest = Nothing
            If (FtpWebRequestUpload(ftpReq) = False) Then
                Return -1
            End If

            Dim reqStream As Stream = ftpReq.GetRequestStream()
            ' The string is encoded as UTF-8 without a byte-order mark; a Nothing string throws
            ' here after the request stream is already open, and ends in -1.
            Dim sourceStream As New MemoryStream(Encoding.UTF8.GetBytes(localStr))
            Dim buffer(1023) As Byte
            Do While (True)
                Dim readcount As Integer = sourceStream.Read(buffer, 0, buffer.Length)
                If (readcount = 0) Then
                    Exit Do
                Else
                    reqStream.Write(buffer, 0, readcount)
                    uploaded += readcount
                End If
            Loop


            sourceStream.Close()
            ' Closing the request stream here completes the upload; it has to happen before
            ' GetResponse below.
            reqStream.Close()

            Dim ftpResp As FtpWebResponse = ftpReq.GetResponse()
            Dim StatusCode As Integer = ftpResp.StatusCode
            ftpResp.Close()

            If StatusCode = FtpStatusCode.ClosingData Then
                Return uploaded
            End If

            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' create ftp upload request
    ''' </summary>
    ''' <param name="ftpReq"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FtpWebRequestUpload(ByRef ftpReq As FtpWebRequest) As Boolean
        Try
            Dim uriString As New Uri("ftp://" & e_host & "/" & e_directory & "/" & e_remotefilename)
            ftpReq = DirectCast(FtpWebRequest.Create(uriString), FtpWebRequest)
            ftpReq.Credentials = New NetworkCredential(e_username, e_password)
            ftpReq.Method = WebRequestMethods.Ftp.UploadFile
            ' KeepAlive False closes the control connection after the request, so every call logs
            ' in afresh.
            ftpReq.KeepAlive = False
            ' Binary mode transfers bytes unchanged, so the counts returned by the callers equal
            ' the bytes of the local data.
            ftpReq.UseBinary = True
            If (e_pasv = True) Then
                ftpReq.UsePassive = True
            Else
                ftpReq.UsePassive = False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' download file from ftp (Blocking method)
    ''' </summary>
    ''' <param name="localFilepath"> store local filename (include path,to be written)</param>
    ''' <returns>success: downloaded bytes，fail: -1</returns>
    ''' <remarks></remarks>
    Public Function DownloadFile(ByVal localFilepath As String) As Integer
        ' Same -1 / byte-count contract as UploadFile; the returned count is what was written to
        ' the local file.
        Dim downloaded As Integer = 0
        Try
            Dim ftpReq As FtpWebRequest = Nothing
            If (FtpWebRequestDownload(ftpReq) = False) Then
                Return -1
            End If
            Dim responseStream As Stream
            Dim StatusCode As Integer
            ' Unlike the upload, GetResponse comes first here, because download data is read from
            ' the response stream rather than written to a request stream.
            With CType(ftpReq.GetResponse, FtpWebResponse)
              Try
                responseStream = .GetResponseStream
                ' FileMode.Create creates or truncates the target before any data arrives, so a
                ' failed transfer can leave an empty or partial local file behind.
                Using wr As New FileStream(localFilepath, FileMode.Create, FileAccess.Write)
                Dim buffer(1023) As Byte

                Do While True
                    Dim readcount As Integer = responseStream.Read(buffer, 0, buffer.Length)

                    If readcount = 0 Then
                        Exit Do
                    Else
                        wr.Write(buffer, 0, readcount)
                        downloaded += readcount
                    End If

                Loop
                End Using
                responseStream.Close()
                ' The status is read after the data stream is drained and closed, by which point
                ' the final transfer reply has been received.
                StatusCode = .StatusCode
              Finally
                ' Closing the response also closes its stream, when the read fails too.
                .Close()
              End Try
            End With

            ' A transfer that does not end in ClosingData returns -1 even though the local file
            ' may already hold the data.
            If StatusCode = FtpStatusCode.ClosingData Then
                Return downloaded
            End If

            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' string to download file from ftp (Blocking method)
    ''' </summary>
    ''' <returns>downloaded，fail: null</returns>
    ''' <remarks></remarks>
    Public Function DownloadStrings() As String
        ' Returns Nothing on any failure and "" for an empty remote file, so callers can tell the
        ' two apart.
        Dim downloaded As Integer = 0
        Try
            Dim ftpReq As FtpWebRequest = Nothing
            If (FtpWebRequestDownload(ftpReq) = False) Then
                Return vbNullString
            End If

            Dim ftpResp As FtpWebResponse = ftpReq.GetResponse()
            Try
            Dim responseStream As Stream = ftpResp.GetResponseStream()
            Dim ms As New MemoryStream()
            Dim buffer(1023) As Byte
            Do While (True)
                Dim readcount As Integer = responseStream.Read(buffer, 0, buffer.Length)
                If (readcount = 0) Then
                    Exit Do
                Else
                    downloaded += readcount
                    ' Position always sits at the end of earlier writes, so growing the length to
                    ' the new total first leaves the Write below to fill exactly the added bytes;
                    ' after 1024 bytes, a 300-byte read sets length 1324 and writes at offset
                    ' 1024.
                    ms.SetLength(downloaded)
                    ms.Write(buffer, 0, readcount)
                End If
            Loop
            ' The whole body is decoded as UTF-8 in one pass, so multi-byte characters split
            ' across 1024-byte reads still decode correctly.
            Dim str As String = Encoding.UTF8.GetString(ms.ToArray())
            ms.Close()
            responseStream.Close()
            Dim StatusCode As Integer = ftpResp.StatusCode
            ftpResp.Close()

            ' As in DownloadFile, only 226 ClosingData yields the text; any other status gives
            ' Nothing.
            If StatusCode = FtpStatusCode.ClosingData Then
                Return str
            End If

            Return vbNullString
            Finally
                ftpResp.Close()
            End Try
        Catch ex As Exception
            Return vbNullString
        End Try
    End Function
    ''' <summary>
    ''' create ftp download request
    ''' </summary>
    ''' <param name="ftpReq"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FtpWebRequestDownload(ByRef ftpReq As FtpWebRequest) As Boolean
        Try
            Dim uriString As New Uri("ftp://" & e_host & "/" & e_directory & "/" & e_remotefilename)
            ftpReq = DirectCast(FtpWebRequest.Create(uriString), FtpWebRequest)
            ftpReq.Credentials = New NetworkCredential(e_username, e_password)
            ' Identical to the upload builder except for this method, so any change to the URI,
            ' credentials or transfer mode must be made in both.
            ftpReq.Method = WebRequestMethods.Ftp.DownloadFile
            ftpReq.KeepAlive = False
            ftpReq.UseBinary = True
            If (e_pasv = True) Then
                ftpReq.UsePassive = True
            Else
                ftpReq.UsePassive = False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
