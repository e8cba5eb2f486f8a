' Provides general helpers as instance methods: a lenient string-to-integer parser, waits that
' keep the message loop running and stop early on Std.e___StopFlag, and text file read, write and
' append wrappers. Each file helper has three overloads: one that uses the StreamWriter or File
' default encoding, one that takes a loosely written encoding name resolved by strToEncode, and
' one that takes an Encoding object. The file helpers catch every exception, so writes report
' failure as False and reads as Nothing, and callers must check for those values.
Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Net.NetworkInformation

Public Class StdFunc

   '文字列を整数値に変える
   Function IntVal(ByVal s As String) As Integer
      ' Parses leniently: it skips leading blanks (including full-width space, tab, CR and LF),
      ' takes one sign, then reads digits while ignoring blanks between them, and stops at the
      ' first other character; e.g. " -00 12x3" gives -12.
      If s Is Nothing OrElse s = "" Then Return 0
      Dim l As Integer = s.Length
      Dim minus As Boolean = False
      Dim i As Integer
      Dim c As Char
      For i = 0 To l - 1
         c = s.Chars(i)
         If c = " "c OrElse c = "　"c Then Continue For
         If c = vbTab OrElse c = vbCr OrElse c = vbLf Then Continue For
         Exit For
      Next
      ' Input that is all blanks gives 0, the same as Nothing.
      If i >= l Then Return 0
      Select Case s.Chars(i)
         Case "-"c
            minus = True
            i += 1
         Case "+"c
            i += 1
      End Select
      Dim sc As Integer = 0
      ' Digits accumulate in a Double, so long runs do not overflow inside the loop; the range is
      ' checked on return.
      Dim ret As Double = 0
      While i < l
         c = s.Chars(i)
         Select Case c
            Case " "c, "　"c
            Case vbTab, vbCr, vbLf
            Case "0"c
               i += 1
               ' sc counts significant digits; while it is zero, leading zeros are passed over
               ' without changing ret.
               If sc Then
                  sc += 1
                  ret = ret * 10 + Double.Parse(c.ToString)
               End If
               Continue While
            Case "1"c To "9"c
               i += 1
               sc += 1
               ret = ret * 10 + Double.Parse(c.ToString)
               Continue While
            Case Else
               Exit While
         End Select
         ' Only the blank cases reach this increment, so blanks between digits are skipped and "1
         ' 2" reads as 12.
         i += 1
      End While

      ' A very long digit run can reach infinity, which is mapped to 0.
      If Double.IsInfinity(ret) Then
         Return 0
      End If
      If minus Then
         ' Returning converts the Double to Integer; a value outside the Integer range throws
         ' OverflowException, which is caught to give 0, e.g. "3000000000" yields 0.
         Try
            Return -ret
         Catch ee As Exception
            Return 0
         End Try
      Else
         Try
            Return ret
         Catch ee As Exception
            Return 0
         End Try
      End If
   End Function


   'num[ms]待機する関数
   Sub WaitMilliSec(ByVal num As Integer)
      ' Caps any wait at one minute.
      If 60000 < num Then
         num = 60000
      End If
      ' Time comes from a Stopwatch rather than a count of sleeps, so time spent in handlers run
      ' by DoEvents counts toward the wait.
      Dim sw As Stopwatch = Stopwatch.StartNew()
      ' The body runs at least once, so a zero or negative num still processes events and sleeps
      ' about 10 ms; handlers run here may re-enter the caller.
      While True

         Application.DoEvents() 'イベントを処理し、二重フリーズを防止
         System.Threading.Thread.Sleep(10)    'takusan使う場合はやめた方がいい
         If sw.ElapsedMilliseconds > num Then
            Exit While
         End If
         ' A stop request ends the wait after the current pass, or later if a handler run by
         ' DoEvents is slow.
         If Std.e___StopFlag Then
            Exit While
         End If
      End While
      sw.Stop()
      sw.Reset()
   End Sub

   'num[s]待機する関数
   Sub WaitSec(ByVal num As Integer)
      ' Converts seconds to milliseconds, so any value over 60 is cut to one minute by
      ' WaitMilliSec.
      WaitMilliSec(num * 1000)
   End Sub

   Private Function strToEncode(ByVal encode As String) As Encoding

      ' Normalizes the name so that "Shift_JIS" and "shift-jis" both become shiftjis; a Nothing
      ' name throws here, and the callers' Try blocks turn that into their failure result.
      encode = encode.ToLower.Trim.Replace("-", "").Replace("_", "")

      Select Case encode
         Case "utf8"
            Return Encoding.UTF8
         Case "sjis", "shiftjis"
            Return Encoding.GetEncoding("shift_jis")
         Case "iso2022jp", "jis"
            Return Encoding.GetEncoding("iso-2022-jp")
         Case "eucjp", "euc"
            Return Encoding.GetEncoding("euc-jp")
         ' Unrecognized names fall back to UTF-8 instead of failing.
         Case Else
            Return Encoding.UTF8
      End Select
   End Function
   Function FileWrite(ByVal filepath As String, ByVal str As String) As Boolean
      Try
         ' Append is False, so an existing file is replaced; the default StreamWriter encoding is
         ' UTF-8 without a byte order mark.
         Using writer As StreamWriter = New StreamWriter(filepath, False)

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         ' Any exception, such as a missing folder or denied access, becomes False and its detail
         ' is lost.
         Return False
      End Try
   End Function
   Function FileWrite(ByVal filepath As String, ByVal str As String, ByVal encode As String) As Boolean
      Try
         ' The Encoding.UTF8 returned by strToEncode writes a byte order mark into a new file,
         ' unlike the two-argument overload.
         Using writer As StreamWriter = New StreamWriter(filepath, False, strToEncode(encode))

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function
   Function FileWrite(ByVal filepath As String, ByVal str As String, ByVal encode As Encoding) As Boolean
      Try
         Using writer As StreamWriter = New StreamWriter(filepath, False, encode)

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function

   Function FileAppend(ByVal filepath As String, ByVal str As String) As Boolean
      Try
         ' Append mode creates the file if it is missing and adds text at its end; no line break
         ' is inserted between calls.
         Using writer As StreamWriter = New StreamWriter(filepath, True)

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function
   Function FileAppend(ByVal filepath As String, ByVal str As String, ByVal encode As String) As Boolean
      Try
         Using writer As StreamWriter = New StreamWriter(filepath, True, strToEncode(encode))

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function
   Function FileAppend(ByVal filepath As String, ByVal str As String, ByVal encode As Encoding) As Boolean
      Try
         Using writer As StreamWriter = New StreamWriter(filepath, True, encode)

            writer.Write(str)
         End Using
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function

   Function FileRead(ByVal filepath As String) As String
      Try

         ' Returns Nothing on failure, which callers can tell apart from the empty string of an
         ' empty file; without an encoding, a byte order mark is detected and UTF-8 is used
         ' otherwise.
         Return IO.File.ReadAllText(filepath)
      Catch ex As Exception
         Return Nothing
      End Try
   End Function
   Function FileRead(ByVal filepath As String, ByVal encode As String ) As String
      Try

         Return IO.File.ReadAllText(filepath, strToEncode(encode))
      Catch ex As Exception
         Return Nothing
      End Try
   End Function
   Function FileRead(ByVal filepath As String, ByVal encode As Encoding) As String
      Try

         Return IO.File.ReadAllText(filepath, encode)
      Catch ex As Exception
         Return Nothing
      End Try
   End Function

   Function FileReadLines(ByVal filepath As String) As String()
      Try
         ' Splits on CR, LF or CRLF; an empty file gives an empty array, while failure gives
         ' Nothing.
         Return IO.File.ReadAllLines(filepath)
      Catch ex As Exception
         Return Nothing
      End Try
   End Function
   Function FileReadLines(ByVal filepath As String, ByVal encode As String) As String()
      Try
         Return IO.File.ReadAllLines(filepath, strToEncode(encode))
      Catch ex As Exception
         Return Nothing
      End Try
   End Function
   Function FileReadLines(ByVal filepath As String, ByVal encode As Encoding) As String()
      Try
         Return IO.File.ReadAllLines(filepath, encode)
      Catch ex As Exception
         Return Nothing
      End Try
   End Function


End Class
