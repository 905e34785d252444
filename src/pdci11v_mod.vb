Partial Module pdci11v_mod

#Region "Declarations"
    Public avrDataString, avrEepDataString As String
    ''' <summary>
    ''' Upper bound is inclusive, so this holds 2049 bytes, indices 0-2048.
    ''' </summary>
    Public dataArray(2048) As Byte
    Public dataArraySize As UInt32
    ''' <summary>
    ''' The texts of records 01 to 04. AvrDataVer is EEPROM bytes 0 and 1 as four decimal digits.
    ''' </summary>
    Public AvrDeviceVerTxt, AvrBootVer, AvrSoftwareVer As String
    Public AvrDataVer As String = "0000"
    ''' <summary>
    ''' Set to 1 by GetDataPosition when a value is missing; ShowDataString clears it.
    ''' </summary>
    Public dataError As Integer
#End Region

#Region "Fields of the settings text"
    ''' <summary>
    ''' Returns the position of value number index (from 0) on the line that begins with tag, such
    ''' as "0a:". The values follow the tag and a space and are separated by single spaces; the
    ''' label in angle brackets is not a value. A missing tag or value sets dataError and gives 0.
    ''' </summary>
    Public Function GetDataPosition(ByVal dataString As String, ByVal tag As String, ByVal index As Integer) As UInteger
        ' With a vbLf put in front, a tag at the very start is at a line start too, and the index
        ' found is the tag's own index in dataString.
        Dim position As Integer = (vbLf & dataString).IndexOf(vbLf & tag, StringComparison.Ordinal)
        Dim lineEnd As Integer

        If position >= 0 Then
            lineEnd = dataString.IndexOfAny({ControlChars.Cr, ControlChars.Lf}, position)
            If lineEnd < 0 Then lineEnd = dataString.Length
            position = position + tag.Length + 1
            For n = 1 To index
                If position < lineEnd Then position = dataString.IndexOf(" "c, position, lineEnd - position) + 1
                If position = 0 Then position = lineEnd
            Next
            If position < lineEnd AndAlso dataString(position) <> " "c AndAlso dataString(position) <> "<"c Then Return position
        End If

        dataError = 1
        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of characters from position up to the next space or line end.
    ''' </summary>
    Public Function GetDataLength(ByVal dataString As String, ByVal position As UInteger) As UInteger
        Dim fieldEnd As Integer = dataString.IndexOfAny({" "c, ControlChars.Cr, ControlChars.Lf}, position)

        If fieldEnd < 0 Then fieldEnd = dataString.Length
        Return fieldEnd - position
    End Function
#End Region

#Region "Fields of the EEPROM dump"
    ''' <summary>
    ''' Two hex characters as 0 to 255.
    ''' </summary>
    Public Function ConvertStrToDec(ByVal hexText As String) As Integer
        Return Convert.ToByte(hexText, 16)
    End Function

    ''' <summary>
    ''' Four hex characters as a 16-bit value stored low byte first, so "B80B" is 3000.
    ''' </summary>
    Public Function Convert16StrToDec(ByVal hexText As String) As Integer
        Return ConvertStrToDec(hexText.Substring(2, 2)) * 256 + ConvertStrToDec(hexText.Substring(0, 2))
    End Function

    ''' <summary>
    ''' Two hex characters as a two's complement byte, so "FB" is -5.
    ''' </summary>
    Public Function ConvertStrToSignedDec(ByVal hexText As String) As Integer
        Return Convert.ToSByte(hexText, 16)
    End Function
#End Region

End Module
