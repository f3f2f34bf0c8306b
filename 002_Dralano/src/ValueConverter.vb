' Converts between dates and UShort day counts from a fixed base date, between hex text and bytes,
' and from colors to "#" hex. It also handles Unix seconds and URL-safe base64, and shuffles
' strings. HexStringToInt relies on HexStringToBytes, ColorToHexString on ArgbToHexString, and
' both Unix functions on UnixEpoch.
Option Compare Text

Module ValueConverter
#Region "Date Time"
  Public Function DateToDayNumber(value As Date) As UShort
    ' Counts whole days after 1983-11-30, so 1983-12-01 gives 1.
    Return DateDiff("d", New Date(1983, 11, 30), value)
  End Function
  Public Function DayNumberToDate(dayNumber As UShort) As Date
    Return DateAdd(DateInterval.Day, dayNumber, New Date(1983, 11, 30))
  End Function
  Public Function HexStringToInt(hexText As String) As Integer
    Dim bytes() As Byte = HexStringToBytes(hexText, 4)
    ' Reads the first two bytes big-endian: "01FF" gives 1*256+255 = 511.
    Return bytes(0) * 256 + bytes(1)
  End Function
  Public Function HexStringToBytes(hexText As String, Optional length As Integer = 0) As Byte()
    Dim allowedChars As String, index As Integer, bytes() As Byte = Nothing
    allowedChars = AppConfig.GetConstantText(319)
    hexText = UCase(hexText)
    ' A length of 0 means the whole string. A zero or odd length returns Nothing.
    length = If(length = 0, hexText.Length, length)
    HexStringToBytes = Nothing
    If length = 0 Then
    ElseIf length Mod 2 > 0 Then
    Else
      For index = 0 To length - 1
        ' Any character outside the allowed set returns Nothing.
        If InStr(1, allowedChars, hexText.Substring(index, 1), CompareMethod.Text) = 0 Then Return bytes
      Next
      ReDim bytes(length \ 2 - 1)
      For index = 0 To length - 1 Step 2
        ' Each two-character pair becomes an "&hXX" string, which is implicitly converted to a
        ' Byte.
        bytes(index \ 2) = "&h" & hexText.Substring(index, 2)
      Next
      HexStringToBytes = bytes
    End If
  End Function
  Public Function ArgbToHexString(argb As Integer) As String
    Return "#" & IntToHex(argb)
  End Function
  Public Function ColorToHexString(c As Color) As String
    Return ArgbToHexString(c.ToArgb)
  End Function
  Public Function ShuffleString(text As String) As String
    Dim result As String = "", random As New Random, position As Integer
    While text.Length > 0
      ' The upper bound is exclusive, and each picked character is removed, so the result is a
      ' permutation of the input.
      position = random.Next(0, text.Length)
      result &= text.Substring(position, 1)
      text = text.Remove(position, 1)
    End While
    Return result
  End Function
#Region "Unix time"
  Public ReadOnly Property UnixEpoch() As DateTime
    Get
      Return New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
    End Get
  End Property
  Public Function UnixTimeToDate(seconds As Integer, toLocal As Boolean) As DateTime
    ' Unix 시간(초단위)을 DateTime으로 변환 
    Dim dt As DateTime = UnixEpoch.AddSeconds(seconds)
    If toLocal Then dt = dt.ToLocalTime()
    Return dt
  End Function
  Public Function DateToUnixTime(value As DateTime) As Integer
    ' DateTime을 Unix 시간(초)으로 변환 
    If value.Kind = DateTimeKind.Local Then value = value.ToUniversalTime()
    Return CInt((value - UnixEpoch).TotalSeconds)
  End Function
#End Region
  Public Function ToUrlSafeBase64(base64 As String) As String
    ' Only characters are swapped, so any '=' padding stays.
    Return base64.Replace("+", "-").Replace("/", "_")
  End Function
  Public Function FromUrlSafeBase64(urlSafe As String) As String
    Return urlSafe.Replace("-", "+").Replace("_", "/")
  End Function
#End Region
End Module
