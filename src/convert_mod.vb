''' <summary>
''' Conversions between numbers and the text forms of the calibration image (two upper-case hex
''' characters a byte), and the tag search of the older .zee format.
''' </summary>
Module convert_mod

    ''' <summary>
    ''' Set to 1 by GetDataPosition when a tag is missing. ConvertOldZee02T clears it first and
    ''' reports it at its end.
    ''' </summary>
    Public dataError As Byte

    ''' <summary>
    ''' The low byte as two hex characters, so -50 gives "CE".
    ''' </summary>
    Public Function ConvertDecToStr(ByVal value As Integer) As String
        Return Hex(value And &HFF).PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Four hex characters, high byte first: 435 gives "01B3".
    ''' </summary>
    Public Function Convert16DecToStr(ByVal value As Integer) As String
        Return Hex(value And &HFFFF).PadLeft(4, "0"c)
    End Function

    Public Function ConvertStrToDec(ByVal dString As String) As Integer
        Return Convert.ToInt32(dString, 16)
    End Function

    Public Function Convert16StrToDec(ByVal dString As String) As Integer
        Return ConvertStrToDec(dString)
    End Function

    ''' <summary>
    ''' Two hex characters read as a signed byte: "CE" gives -50.
    ''' </summary>
    Public Function ConvertStrToSignedDec(ByVal dString As String) As Integer
        Dim value As Integer = ConvertStrToDec(dString)
        If value > 127 Then value -= 256
        Return value
    End Function

    ''' <summary>
    ''' Two decimal digits: 1 gives "01".
    ''' </summary>
    Public Function ConvertDecToDecStr(ByVal value As Byte) As String
        Return value.ToString("00")
    End Function

    Public Function GetDeviceName(ByVal deviceNumber As UInt32) As String
        If deviceNumber = DEVICE_CODE Then Return DEVICE_NAME
        Return "unknown"
    End Function

    ''' <summary>
    ''' The index just after the (n + 1)-th occurrence of tag. A missing tag sets dataError and
    ''' gives the end of the text, where the value is empty.
    ''' </summary>
    Public Function GetDataPosition(ByVal dString As String, ByVal tag As String, ByVal n As Integer) As UInteger
        Dim pos As Integer = -tag.Length

        For i As Integer = 0 To n
            pos = dString.IndexOf(tag, pos + tag.Length, StringComparison.Ordinal)
            If pos < 0 Then
                dataError = 1
                Return dString.Length
            End If
        Next

        Return pos + tag.Length
    End Function

    ''' <summary>
    ''' The count of characters from pos up to a space, CR, LF or the end of the text.
    ''' </summary>
    Public Function GetDataLength(ByVal dString As String, ByVal pos As UInteger) As UInteger
        Dim length As UInteger = 0

        While pos + length < dString.Length AndAlso InStr(" " & vbCr & vbLf, dString(pos + length)) = 0
            length += 1
        End While

        Return length
    End Function

End Module
