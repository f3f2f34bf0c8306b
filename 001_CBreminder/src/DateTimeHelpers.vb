''' <summary>
''' Date numbers shared by the reminder and the organiser (the organiser's DateHelper hands on to
''' these): whole five-minute slots or days counted from a base date that each caller passes.
''' </summary>
Public Module DateTimeHelpers
    Public Function CountFiveMinuteSlots(ByVal value As Date, ByVal baseDate As Date) As Integer
        Return CInt(Math.Floor((value - baseDate).TotalMinutes / 5))
    End Function

    Public Function AddFiveMinuteSlots(ByVal slots As Integer, ByVal baseDate As Date) As Date
        Return baseDate.AddMinutes(slots * 5.0)
    End Function

    Public Function CountDaysBetween(ByVal value As Date, ByVal baseDate As Date) As Integer
        Return CInt(Math.Floor((value - baseDate).TotalDays))
    End Function

    Public Function ByteToHex(value As Byte) As String
        Dim hexText As String = Hex(value)
        If hexText.Length = 1 Then hexText = "0" & hexText
        Return hexText
    End Function
    Public Function IntToHex(value As Integer, Optional digits As Integer = 8) As String
        ' Values too large for the digit count are clamped, so with 4 digits 70000 becomes 65535.
        If value >= 2 ^ (digits * 4) Then value = 2 ^ (digits * 4) - 1
        Dim bytes() As Byte = BitConverter.GetBytes(value)
        Dim result As String = ""
        For index = 0 To UBound(bytes)
            ' BitConverter gives little-endian bytes. Prepending each one yields big-endian text, so 255
            ' becomes "000000FF".
            result = ByteToHex(bytes(index)) & result
        Next
        ' This keeps the last digits characters, so with 4 digits the result is "00FF".
        Return Mid(result, 9 - digits)
    End Function
End Module
