' Reads the first line of a file and appends text lines to the configured log file.
Option Explicit On

Imports System.IO
Public Class clsBWriteLog

 ''' <summary>
 ''' Returns only the first line, and any error gives an empty string.
 ''' </summary>
 Friend Shared Function ReadLogFileStringFromFile(ByVal vFile As String) As String
  Dim vTxt As String

  vTxt = ""

  Try
   Using sr As New StreamReader(vFile)
    vTxt = sr.ReadLine
    sr.Close()
   End Using
  Catch ex As Exception
  End Try

  ReadLogFileStringFromFile = vTxt
 End Function

 'this is how we write data to the log file
 Friend Shared Sub WriteToLog(ByVal vTxt As String)
  Dim iCounter As Int16 = 0
  Dim bLogWrote As Boolean = False

  If puWriteLog = True Then
   ' A nonzero length counts as True, so a blank or spaces-only path skips logging.
   If Len(Trim(puLogFile)) Then
    ' Makes up to ten append attempts and swallows any failure.
    Do Until (bLogWrote Or iCounter >= 10)
     iCounter = iCounter + 1
     Try
      Using sw As New StreamWriter(puLogFile, True)
       sw.WriteLine(vTxt)
       sw.Flush()
       sw.Close()
      End Using
      bLogWrote = True
     Catch ex As Exception
      bLogWrote = False
     End Try
    Loop
   End If
  End If
 End Sub

End Class
