Option Compare Text

Imports System.IO

Module FileHelper
#Region "System"
  Public Function IsSqliteFile(path As String) As Boolean
    Dim retv As Boolean = False
    ' Compares the first six bytes, decoded as UTF-8. Option Compare Text makes the match
    ' case-insensitive. Shorter files leave zero bytes and fail.
    Dim header As String = ReadFileText(path, Len("SQLite"))
    If header = "SQLite" Then retv = True
    Return retv
  End Function
  Public Function ReadFileText(path As String, Optional byteCount As Integer = 0) As String
    Try
      ' FileShare.ReadWrite lets the read succeed while another process writes the file.
      Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        If byteCount = 0 Then byteCount = fs.Length
        Dim bytes(byteCount - 1) As Byte
        Dim totalRead As Integer = byteCount
        Dim offSet As Integer = 0
        While totalRead > 0
          Dim readCount As Integer = fs.Read(bytes, offSet, totalRead)
          ' Read returns 0 at end of file, and the unread bytes stay zero.
          If (readCount = 0) Then Exit While
          offSet += readCount
          totalRead -= readCount
        End While
        fs.Close()
        fs.Dispose()
        totalRead = bytes.Length
        Return Text.Encoding.UTF8.GetString(bytes)
      End Using
    Catch ex As System.IO.FileNotFoundException
      Console.WriteLine(ex.Message)
      Return ""
    End Try
  End Function
  Public Function IsFileLocked(path As String) As Boolean
    ' 복호화 암호화 중 파일이 사용중 일수 있음
    Dim retv As Boolean = False
    If IO.File.Exists(path) Then
      '파일이 존재하면
      'ReadOnly 특성이 있는지 확인한다.
      Try
        ' Read-only files are not opened, so they report as unlocked.
        If (File.GetAttributes(path) And FileAttributes.ReadOnly) = 0 Then
          'ReadOnly 특성이 없으면 쓰기모드로 연다.
          Using fs As New FileStream(path, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
          End Using
        End If
      Catch ex As Exception
        ' Any failure to open with FileShare.None counts as locked. A missing file returns False.
        retv = True
      End Try
    End If
    Return retv
  End Function
  ''' <summary>
  ''' Starts a file or an address as the shell does. Where the shell cannot start it (Mono off
  ''' Windows), the same target goes to xdg-open, which hands it to the desktop's handler.
  ''' </summary>
  Public Function StartShell(startInfo As ProcessStartInfo) As Process
    Try
      Return Process.Start(startInfo)
    Catch ex As System.ComponentModel.Win32Exception
      Dim target As String = startInfo.FileName
      ' A file path is passed on with the host's separator.
      If File.Exists(target) Then target = target.Replace("\"c, Path.DirectorySeparatorChar)
      Return Process.Start("xdg-open", """" & target & """")
    End Try
  End Function
#End Region
End Module
