Partial Module pdci11v_mod

#Region "Declarations"
    Public avrDataString, avrEepDataString As String
    ''' <summary>
    ''' Upper bound is inclusive, so this holds 2049 bytes, indices 0-2048.
    ''' </summary>
    Public dataArray(2048) As Byte
    Public dataArraySize As UInt32
#End Region

End Module
