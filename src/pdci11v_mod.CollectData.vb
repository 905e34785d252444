' Serialises the settings shown on Form1 into the shared text buffer avrDataString, one
' CRLF-terminated row per setting or table, always in the same fixed order. Each row starts with a
' two-digit lowercase hexadecimal index from 00 to 43 and a colon. The index is followed by one or
' more values separated by single spaces, then a space and a label in angle brackets. Numeric
' controls become text through CStr, and check boxes become "0" or "1". CollectData first clears
' the buffer and then appends every row, so any code that reads avrDataString sees the form's
' current state only after CollectData has run.
Partial Module pdci11v_mod

    ''' <summary>
    ''' Builds the whole buffer in one pass from top to bottom, overwriting whatever avrDataString
    ''' held before. Controls are only read and never changed. Form1 here is the form's default
    ''' instance, so values come from that instance. Rows follow one another with hexadecimal
    ''' indices typed in as literals, so inserting or removing a row means renumbering every later
    ''' row by hand.
    ''' </summary>
    Public Sub CollectData()
        ' In VB.NET the trailing As String types every name in the list, so all nine are strings.
        ' They are scratch slots reused by every row, which is why each row reassigns all the
        ' slots it emits.
        Dim valor1, valor2, valor3, valor4, valor5, valor6, valor7, valor8, valor9 As String
        ' Only the twelve-value ignition rows (0a to 15) use these three extra slots. Later rows
        ' emit at most eight values and leave them holding stale text that is never concatenated.
        Dim valor10, valor11, valor12 As String

        ' Plain assignment, not appending, so calling CollectData twice does not duplicate rows.
        ' Row 00 has neither a value nor a label: it is "00: " followed directly by CRLF.
        avrDataString = "00: " & vbCrLf
        ' The device name is a literal, so row 01 is identical on every call regardless of form
        ' state.
        avrDataString = avrDataString & "01: " & "PDCI-11V" & " <device ver>" & vbCrLf
        ' The version fields are inserted as they are, with no conversion. The & operator treats
        ' Nothing as an empty string, so an unset boot version yields "02:  <boot ver>" with two
        ' spaces and no exception.
        avrDataString = avrDataString & "02: " & AvrBootVer & " <boot ver>" & vbCrLf
        avrDataString = avrDataString & "03: " & AvrSoftwareVer & " <software ver>" & vbCrLf
        avrDataString = avrDataString & "04: " & AvrDataVer & " <data ver>" & vbCrLf

        ' Multiplying by 10 and dividing by 10 leaves the number unchanged, for example 12.5 → 125
        ' → 12.5. CStr formats with the current culture, so on a machine whose decimal separator
        ' is a comma, row 05 would read "05: 12,5 <static angle>".
        valor1 = CStr((Form1.StaticAngle.Value * 10) / 10)                          'static angle
        avrDataString = avrDataString & "05: " & valor1 & " <static angle>" & vbCrLf

        ' Whole-number settings pass straight through CStr. A value of 12000 becomes "06: 12000
        ' <rev limit>".
        valor1 = CStr(Form1.RevLimit.Value)                                         'rev limit
        avrDataString = avrDataString & "06: " & valor1 & " <rev limit>" & vbCrLf

        valor1 = CStr(Form1.DelayComp.Value)                                        'delay comp
        avrDataString = avrDataString & "07: " & valor1 & " <delay comp>" & vbCrLf

        valor1 = CStr(Form1.PulsesPerRev.Value)                                     'pulse per rev
        avrDataString = avrDataString & "08: " & valor1 & " <pulse per rev>" & vbCrLf

        ' The map selector number goes out as its own single-value row, separate from the map
        ' tables that follow.
        valor1 = CStr(Form1.IgnMap.Value)                                           'ign map  nr
        avrDataString = avrDataString & "09: " & valor1 & " <ign setting nr>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign1Tps1Angle1.Value)                                   'Ignition map, angle #1  
        valor2 = CStr(Form1.Ign1Tps1Angle2.Value)
        valor3 = CStr(Form1.Ign1Tps1Angle3.Value)
        valor4 = CStr(Form1.Ign1Tps1Angle4.Value)
        valor5 = CStr(Form1.Ign1Tps1Angle5.Value)
        valor6 = CStr(Form1.Ign1Tps1Angle6.Value)
        valor7 = CStr(Form1.Ign1Tps1Angle7.Value)
        valor8 = CStr(Form1.Ign1Tps1Angle8.Value)
        valor9 = CStr(Form1.Ign1Tps1Angle9.Value)
        valor10 = CStr(Form1.Ign1Tps1Angle10.Value)
        valor11 = CStr(Form1.Ign1Tps1Angle11.Value)
        valor12 = CStr(Form1.Ign1Tps1Angle12.Value)
        ' Each value is preceded by exactly one space, and the label by one more. With angles 10
        ' through 21, the row reads "0a: 10 11 12 13 14 15 16 17 18 19 20 21 <ign angle #1 TPS
        ' 0-33%>" with 12 numeric tokens.
        avrDataString = avrDataString & "0a: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #1 TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps1Angle1.Value)                                   'Ignition map, angle #2  
        valor2 = CStr(Form1.Ign2Tps1Angle2.Value)
        valor3 = CStr(Form1.Ign2Tps1Angle3.Value)
        valor4 = CStr(Form1.Ign2Tps1Angle4.Value)
        valor5 = CStr(Form1.Ign2Tps1Angle5.Value)
        valor6 = CStr(Form1.Ign2Tps1Angle6.Value)
        valor7 = CStr(Form1.Ign2Tps1Angle7.Value)
        valor8 = CStr(Form1.Ign2Tps1Angle8.Value)
        valor9 = CStr(Form1.Ign2Tps1Angle9.Value)
        valor10 = CStr(Form1.Ign2Tps1Angle10.Value)
        valor11 = CStr(Form1.Ign2Tps1Angle11.Value)
        valor12 = CStr(Form1.Ign2Tps1Angle12.Value)
        avrDataString = avrDataString & "0b: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #2 TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign1Tps2Angle1.Value)                                   'Ignition map, angle #1  
        valor2 = CStr(Form1.Ign1Tps2Angle2.Value)
        valor3 = CStr(Form1.Ign1Tps2Angle3.Value)
        valor4 = CStr(Form1.Ign1Tps2Angle4.Value)
        valor5 = CStr(Form1.Ign1Tps2Angle5.Value)
        valor6 = CStr(Form1.Ign1Tps2Angle6.Value)
        valor7 = CStr(Form1.Ign1Tps2Angle7.Value)
        valor8 = CStr(Form1.Ign1Tps2Angle8.Value)
        valor9 = CStr(Form1.Ign1Tps2Angle9.Value)
        valor10 = CStr(Form1.Ign1Tps2Angle10.Value)
        valor11 = CStr(Form1.Ign1Tps2Angle11.Value)
        valor12 = CStr(Form1.Ign1Tps2Angle12.Value)
        avrDataString = avrDataString & "0c: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #1 TPS 66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps2Angle1.Value)                                   'Ignition map, angle #2  
        valor2 = CStr(Form1.Ign2Tps2Angle2.Value)
        valor3 = CStr(Form1.Ign2Tps2Angle3.Value)
        valor4 = CStr(Form1.Ign2Tps2Angle4.Value)
        valor5 = CStr(Form1.Ign2Tps2Angle5.Value)
        valor6 = CStr(Form1.Ign2Tps2Angle6.Value)
        valor7 = CStr(Form1.Ign2Tps2Angle7.Value)
        valor8 = CStr(Form1.Ign2Tps2Angle8.Value)
        valor9 = CStr(Form1.Ign2Tps2Angle9.Value)
        valor10 = CStr(Form1.Ign2Tps2Angle10.Value)
        valor11 = CStr(Form1.Ign2Tps2Angle11.Value)
        valor12 = CStr(Form1.Ign2Tps2Angle12.Value)
        avrDataString = avrDataString & "0d: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #2 TPS 66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign1Tps3Angle1.Value)                                   'Ignition map, angle #1  
        valor2 = CStr(Form1.Ign1Tps3Angle2.Value)
        valor3 = CStr(Form1.Ign1Tps3Angle3.Value)
        valor4 = CStr(Form1.Ign1Tps3Angle4.Value)
        valor5 = CStr(Form1.Ign1Tps3Angle5.Value)
        valor6 = CStr(Form1.Ign1Tps3Angle6.Value)
        valor7 = CStr(Form1.Ign1Tps3Angle7.Value)
        valor8 = CStr(Form1.Ign1Tps3Angle8.Value)
        valor9 = CStr(Form1.Ign1Tps3Angle9.Value)
        valor10 = CStr(Form1.Ign1Tps3Angle10.Value)
        valor11 = CStr(Form1.Ign1Tps3Angle11.Value)
        valor12 = CStr(Form1.Ign1Tps3Angle12.Value)
        avrDataString = avrDataString & "0e: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #1 TPS 100%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps3Angle1.Value)                                   'Ignition map, angle #2  
        valor2 = CStr(Form1.Ign2Tps3Angle2.Value)
        valor3 = CStr(Form1.Ign2Tps3Angle3.Value)
        valor4 = CStr(Form1.Ign2Tps3Angle4.Value)
        valor5 = CStr(Form1.Ign2Tps3Angle5.Value)
        valor6 = CStr(Form1.Ign2Tps3Angle6.Value)
        valor7 = CStr(Form1.Ign2Tps3Angle7.Value)
        valor8 = CStr(Form1.Ign2Tps3Angle8.Value)
        valor9 = CStr(Form1.Ign2Tps3Angle9.Value)
        valor10 = CStr(Form1.Ign2Tps3Angle10.Value)
        valor11 = CStr(Form1.Ign2Tps3Angle11.Value)
        valor12 = CStr(Form1.Ign2Tps3Angle12.Value)
        avrDataString = avrDataString & "0f: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign angle #2 TPS 100%>" & vbCrLf
        '___________________________________________________________________________________________________

        valor1 = CStr(Form1.Ign1Tps1Rpm1.Value)                                   'Ignition map, rpm #1  
        valor2 = CStr(Form1.Ign1Tps1Rpm2.Value)
        valor3 = CStr(Form1.Ign1Tps1Rpm3.Value)
        valor4 = CStr(Form1.Ign1Tps1Rpm4.Value)
        valor5 = CStr(Form1.Ign1Tps1Rpm5.Value)
        valor6 = CStr(Form1.Ign1Tps1Rpm6.Value)
        valor7 = CStr(Form1.Ign1Tps1Rpm7.Value)
        valor8 = CStr(Form1.Ign1Tps1Rpm8.Value)
        valor9 = CStr(Form1.Ign1Tps1Rpm9.Value)
        valor10 = CStr(Form1.Ign1Tps1Rpm10.Value)
        valor11 = CStr(Form1.Ign1Tps1Rpm11.Value)
        valor12 = CStr(Form1.Ign1Tps1Rpm12.Value)
        avrDataString = avrDataString & "10: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign Rpm #1 TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps1Rpm1.Value)                                   'Ignition map, rpm #2  
        valor2 = CStr(Form1.Ign2Tps1Rpm2.Value)
        valor3 = CStr(Form1.Ign2Tps1Rpm3.Value)
        valor4 = CStr(Form1.Ign2Tps1Rpm4.Value)
        valor5 = CStr(Form1.Ign2Tps1Rpm5.Value)
        valor6 = CStr(Form1.Ign2Tps1Rpm6.Value)
        valor7 = CStr(Form1.Ign2Tps1Rpm7.Value)
        valor8 = CStr(Form1.Ign2Tps1Rpm8.Value)
        valor9 = CStr(Form1.Ign2Tps1Rpm9.Value)
        valor10 = CStr(Form1.Ign2Tps1Rpm10.Value)
        valor11 = CStr(Form1.Ign2Tps1Rpm11.Value)
        valor12 = CStr(Form1.Ign2Tps1Rpm12.Value)
        avrDataString = avrDataString & "11: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign Rpm #2 TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign1Tps2Rpm1.Value)                                   'Ignition map, rpm #1  
        valor2 = CStr(Form1.Ign1Tps2Rpm2.Value)
        valor3 = CStr(Form1.Ign1Tps2Rpm3.Value)
        valor4 = CStr(Form1.Ign1Tps2Rpm4.Value)
        valor5 = CStr(Form1.Ign1Tps2Rpm5.Value)
        valor6 = CStr(Form1.Ign1Tps2Rpm6.Value)
        valor7 = CStr(Form1.Ign1Tps2Rpm7.Value)
        valor8 = CStr(Form1.Ign1Tps2Rpm8.Value)
        valor9 = CStr(Form1.Ign1Tps2Rpm9.Value)
        valor10 = CStr(Form1.Ign1Tps2Rpm10.Value)
        valor11 = CStr(Form1.Ign1Tps2Rpm11.Value)
        valor12 = CStr(Form1.Ign1Tps2Rpm12.Value)
        avrDataString = avrDataString & "12: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign Rpm #1 TPS 66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps2Rpm1.Value)                                   'Ignition map, rpm #2  
        valor2 = CStr(Form1.Ign2Tps2Rpm2.Value)
        valor3 = CStr(Form1.Ign2Tps2Rpm3.Value)
        valor4 = CStr(Form1.Ign2Tps2Rpm4.Value)
        valor5 = CStr(Form1.Ign2Tps2Rpm5.Value)
        valor6 = CStr(Form1.Ign2Tps2Rpm6.Value)
        valor7 = CStr(Form1.Ign2Tps2Rpm7.Value)
        valor8 = CStr(Form1.Ign2Tps2Rpm8.Value)
        valor9 = CStr(Form1.Ign2Tps2Rpm9.Value)
        valor10 = CStr(Form1.Ign2Tps2Rpm10.Value)
        valor11 = CStr(Form1.Ign2Tps2Rpm11.Value)
        valor12 = CStr(Form1.Ign2Tps2Rpm12.Value)
        avrDataString = avrDataString & "13: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign Rpm #2 TPS 66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign1Tps3Rpm1.Value)                                   'Ignition map, rpm #1  
        valor2 = CStr(Form1.Ign1Tps3Rpm2.Value)
        valor3 = CStr(Form1.Ign1Tps3Rpm3.Value)
        valor4 = CStr(Form1.Ign1Tps3Rpm4.Value)
        valor5 = CStr(Form1.Ign1Tps3Rpm5.Value)
        valor6 = CStr(Form1.Ign1Tps3Rpm6.Value)
        valor7 = CStr(Form1.Ign1Tps3Rpm7.Value)
        valor8 = CStr(Form1.Ign1Tps3Rpm8.Value)
        valor9 = CStr(Form1.Ign1Tps3Rpm9.Value)
        valor10 = CStr(Form1.Ign1Tps3Rpm10.Value)
        valor11 = CStr(Form1.Ign1Tps3Rpm11.Value)
        valor12 = CStr(Form1.Ign1Tps3Rpm12.Value)
        avrDataString = avrDataString & "14: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign Rpm #1 TPS 100%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Ign2Tps3Rpm1.Value)                                   'Ignition map, rpm #2  
        valor2 = CStr(Form1.Ign2Tps3Rpm2.Value)
        valor3 = CStr(Form1.Ign2Tps3Rpm3.Value)
        valor4 = CStr(Form1.Ign2Tps3Rpm4.Value)
        valor5 = CStr(Form1.Ign2Tps3Rpm5.Value)
        valor6 = CStr(Form1.Ign2Tps3Rpm6.Value)
        valor7 = CStr(Form1.Ign2Tps3Rpm7.Value)
        valor8 = CStr(Form1.Ign2Tps3Rpm8.Value)
        valor9 = CStr(Form1.Ign2Tps3Rpm9.Value)
        valor10 = CStr(Form1.Ign2Tps3Rpm10.Value)
        valor11 = CStr(Form1.Ign2Tps3Rpm11.Value)
        valor12 = CStr(Form1.Ign2Tps3Rpm12.Value)
        avrDataString = avrDataString & "15: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " " & valor9 & " " & valor10 & " " & valor11 & " " & valor12 & " <ign rev #2 TPS 100%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.IgnMap1Points.Value)                                    'nr ign points
        valor2 = CStr(Form1.IgnMap2Points.Value)
        avrDataString = avrDataString & "16: " & valor1 & " " & valor2 & " <nr ign points>" & vbCrLf

        ' The slot is set to "0" before the test because slots are reused. Without this reset, an
        ' unchecked box would inherit whatever text the previous row left in valor1.
        valor1 = "0"
        If Form1.TpsEnable.Checked Then valor1 = "1"
        avrDataString = avrDataString & "17: " & valor1 & " <enable TPS>" & vbCrLf

        ' The closed and open TPS positions go out as two separate single-value rows, 18 and then
        ' 19, rather than as one pair.
        valor1 = CStr(Form1.TpsClose.Value)
        avrDataString = avrDataString & "18: " & valor1 & " <TPS close>" & vbCrLf

        valor1 = CStr(Form1.TpsOpen.Value)
        avrDataString = avrDataString & "19: " & valor1 & " <TPS open>" & vbCrLf

        ' Rows 1a to 1c carry eight values each. Only valor1 to valor8 are concatenated, so the
        ' stale valor9 to valor12 from row 15 never reach the output.
        valor1 = CStr(Form1.SolTps1Rpm1.Value)                                      'sol TPS 0-33% map, RPM
        valor2 = CStr(Form1.SolTps1Rpm2.Value)
        valor3 = CStr(Form1.SolTps1Rpm3.Value)
        valor4 = CStr(Form1.SolTps1Rpm4.Value)
        valor5 = CStr(Form1.SolTps1Rpm5.Value)
        valor6 = CStr(Form1.SolTps1Rpm6.Value)
        valor7 = CStr(Form1.SolTps1Rpm7.Value)
        valor8 = CStr(Form1.SolTps1Rpm8.Value)
        avrDataString = avrDataString & "1a: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol rev TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.SolTps2Rpm1.Value)                                      'sol TPS 34-66% map, RPM
        valor2 = CStr(Form1.SolTps2Rpm2.Value)
        valor3 = CStr(Form1.SolTps2Rpm3.Value)
        valor4 = CStr(Form1.SolTps2Rpm4.Value)
        valor5 = CStr(Form1.SolTps2Rpm5.Value)
        valor6 = CStr(Form1.SolTps2Rpm6.Value)
        valor7 = CStr(Form1.SolTps2Rpm7.Value)
        valor8 = CStr(Form1.SolTps2Rpm8.Value)
        avrDataString = avrDataString & "1b: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol rev TPS 34-66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.SolTps3Rpm1.Value)                                      'sol TPS 67-100% map, RPM
        valor2 = CStr(Form1.SolTps3Rpm2.Value)
        valor3 = CStr(Form1.SolTps3Rpm3.Value)
        valor4 = CStr(Form1.SolTps3Rpm4.Value)
        valor5 = CStr(Form1.SolTps3Rpm5.Value)
        valor6 = CStr(Form1.SolTps3Rpm6.Value)
        valor7 = CStr(Form1.SolTps3Rpm7.Value)
        valor8 = CStr(Form1.SolTps3Rpm8.Value)
        avrDataString = avrDataString & "1c: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol rev TPS 67-100%>" & vbCrLf
        '___________________________________________________________________________________________________

        valor1 = CStr(Form1.SolTps1Angle1.Value)                                      'sol TPS 0-33% map, Ign Angle
        valor2 = CStr(Form1.SolTps1Angle2.Value)
        valor3 = CStr(Form1.SolTps1Angle3.Value)
        valor4 = CStr(Form1.SolTps1Angle4.Value)
        valor5 = CStr(Form1.SolTps1Angle5.Value)
        valor6 = CStr(Form1.SolTps1Angle6.Value)
        valor7 = CStr(Form1.SolTps1Angle7.Value)
        valor8 = CStr(Form1.SolTps1Angle8.Value)
        avrDataString = avrDataString & "1d: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol power TPS 0-33%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.SolTps2Angle1.Value)                                      'sol TPS 34-66% map, Ign Angle
        valor2 = CStr(Form1.SolTps2Angle2.Value)
        valor3 = CStr(Form1.SolTps2Angle3.Value)
        valor4 = CStr(Form1.SolTps2Angle4.Value)
        valor5 = CStr(Form1.SolTps2Angle5.Value)
        valor6 = CStr(Form1.SolTps2Angle6.Value)
        valor7 = CStr(Form1.SolTps2Angle7.Value)
        valor8 = CStr(Form1.SolTps2Angle8.Value)
        avrDataString = avrDataString & "1e: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol power TPS 34-66%>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.SolTps3Angle1.Value)                                      'sol TPS 67-100% map, Ign Angle
        valor2 = CStr(Form1.SolTps3Angle2.Value)
        valor3 = CStr(Form1.SolTps3Angle3.Value)
        valor4 = CStr(Form1.SolTps3Angle4.Value)
        valor5 = CStr(Form1.SolTps3Angle5.Value)
        valor6 = CStr(Form1.SolTps3Angle6.Value)
        valor7 = CStr(Form1.SolTps3Angle7.Value)
        valor8 = CStr(Form1.SolTps3Angle8.Value)
        avrDataString = avrDataString & "1f: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <duty sol power TPS 67-100%>" & vbCrLf
        '___________________________________________________________________________________________________

        valor1 = CStr(Form1.ShiftLight.Value)                                       'shift light
        avrDataString = avrDataString & "20: " & valor1 & " <shift light>" & vbCrLf

        ' Row 21 is a single value taken from ShiftKillTime.
        valor1 = CStr(Form1.ShiftKillTime.Value)                                    'kill time
        avrDataString = avrDataString & "21: " & valor1 & " <kill time>" & vbCrLf

        ' The check box becomes "1" when checked and "0" otherwise, with the same reset-first
        ' pattern as row 17.
        valor1 = "0"
        If Form1.SmartShift.Checked Then valor1 = "1"
        avrDataString = avrDataString & "22: " & valor1 & " <smart shift>" & vbCrLf

        ' The TctMode check box is encoded as "0" or "1" in row 23.
        valor1 = "0"
        If Form1.TctMode.Checked Then valor1 = "1"
        avrDataString = avrDataString & "23: " & valor1 & " <TCT mode>" & vbCrLf

        ' The ignition map switch flag goes out as "0" or "1" in row 24.
        valor1 = "0"
        If Form1.IgnMapSw.Checked Then valor1 = "1"
        avrDataString = avrDataString & "24: " & valor1 & " <ign sw>" & vbCrLf

        ' The same round trip as the static angle applies: the value is unchanged, and CStr's
        ' current-culture formatting decides the decimal separator.
        valor1 = CStr((Form1.Advance.Value * 10) / 10)                              'advance
        avrDataString = avrDataString & "25: " & valor1 & " <advance>" & vbCrLf

        ' Four values in fixed order: on rpm, off rpm, on TPS, off TPS. Swapping the order of
        ' these assignments would change the meaning of the positions in row 26.
        valor1 = CStr(Form1.PowerJet1OnRpm.Value)
        valor2 = CStr(Form1.PowerJet1OffRpm.Value)
        valor3 = CStr(Form1.PowerJet1OnTps.Value)
        valor4 = CStr(Form1.PowerJet1OffTps.Value)
        avrDataString = avrDataString & "26: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " <power jet 1>" & vbCrLf

        ' Row 27 uses exactly the same four-position order for the second power jet.
        valor1 = CStr(Form1.PowerJet2OnRpm.Value)
        valor2 = CStr(Form1.PowerJet2OffRpm.Value)
        valor3 = CStr(Form1.PowerJet2OnTps.Value)
        valor4 = CStr(Form1.PowerJet2OffTps.Value)
        avrDataString = avrDataString & "27: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " <power jet 2>" & vbCrLf

        ' Row 28 is "1" when DutySolenoidEnable is checked and "0" when it is not. The label calls
        ' it the solenoid output type.
        valor1 = "0"
        If Form1.DutySolenoidEnable.Checked Then valor1 = "1"                       'shift light or duty sol
        avrDataString = avrDataString & "28: " & valor1 & " <solenoid output type>" & vbCrLf

        ' HighLevelStop checked gives "1" in row 29, and unchecked gives "0".
        valor1 = "0"
        If Form1.HighLevelStop.Checked Then valor1 = "1"                            'interrupter high/low level
        avrDataString = avrDataString & "29: " & valor1 & " <stop sw mode>" & vbCrLf

        ' The PV map selector number goes out as its own single-value row, 2a.
        valor1 = CStr(Form1.PvMap.Value)                                                'PV map nr
        avrDataString = avrDataString & "2a: " & valor1 & " <pv setting nr>" & vbCrLf

        ' Closed and open PV positions are written as separate rows, 2b then 2c.
        valor1 = CStr(Form1.PvClosePosition.Value)                                      'pv close 
        avrDataString = avrDataString & "2b: " & valor1 & " <pv close>" & vbCrLf

        valor1 = CStr(Form1.PvOpenPosition.Value)                                       'pv open 
        avrDataString = avrDataString & "2c: " & valor1 & " <pv open>" & vbCrLf

        ' Row 2d carries the PvDeviation value alone.
        valor1 = CStr(Form1.PvDeviation.Value)                                          'pv deviation
        avrDataString = avrDataString & "2d: " & valor1 & " <pv deviation>" & vbCrLf

        ' PowerUpTest checked gives "1" in row 2e, and unchecked gives "0".
        valor1 = "0"
        If Form1.PowerUpTest.Checked Then valor1 = "1"                       '     process pv on power up
        avrDataString = avrDataString & "2e: " & valor1 & " <pv test>" & vbCrLf

        ' Five counts, one per PV map, in map order 1 to 5. They match the five angle rows 30 to
        ' 34 and the five rev rows 35 to 39 that follow.
        valor1 = CStr(Form1.PvMap1Points.Value)                                 'pv map points
        valor2 = CStr(Form1.PvMap2Points.Value)
        valor3 = CStr(Form1.PvMap3Points.Value)
        valor4 = CStr(Form1.PvMap4Points.Value)
        valor5 = CStr(Form1.PvMap5Points.Value)
        avrDataString = avrDataString & "2f: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " <nr pv points>" & vbCrLf

        ' Rows 30 to 34 each carry eight angles. PvN lands at index 0x2f + N, so Pv3 → 0x32 and
        ' Pv5 → 0x34.
        valor1 = CStr(Form1.Pv1Angle1.Value)                                        'PV angles
        valor2 = CStr(Form1.Pv1Angle2.Value)
        valor3 = CStr(Form1.Pv1Angle3.Value)
        valor4 = CStr(Form1.Pv1Angle4.Value)
        valor5 = CStr(Form1.Pv1Angle5.Value)
        valor6 = CStr(Form1.Pv1Angle6.Value)
        valor7 = CStr(Form1.Pv1Angle7.Value)
        valor8 = CStr(Form1.Pv1Angle8.Value)
        avrDataString = avrDataString & "30: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv angle #1>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv2Angle1.Value)                                        'PV angles
        valor2 = CStr(Form1.Pv2Angle2.Value)
        valor3 = CStr(Form1.Pv2Angle3.Value)
        valor4 = CStr(Form1.Pv2Angle4.Value)
        valor5 = CStr(Form1.Pv2Angle5.Value)
        valor6 = CStr(Form1.Pv2Angle6.Value)
        valor7 = CStr(Form1.Pv2Angle7.Value)
        valor8 = CStr(Form1.Pv2Angle8.Value)
        avrDataString = avrDataString & "31: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv angle #2>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv3Angle1.Value)                                        'PV angles
        valor2 = CStr(Form1.Pv3Angle2.Value)
        valor3 = CStr(Form1.Pv3Angle3.Value)
        valor4 = CStr(Form1.Pv3Angle4.Value)
        valor5 = CStr(Form1.Pv3Angle5.Value)
        valor6 = CStr(Form1.Pv3Angle6.Value)
        valor7 = CStr(Form1.Pv3Angle7.Value)
        valor8 = CStr(Form1.Pv3Angle8.Value)
        avrDataString = avrDataString & "32: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv angle #3>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv4Angle1.Value)                                        'PV angles
        valor2 = CStr(Form1.Pv4Angle2.Value)
        valor3 = CStr(Form1.Pv4Angle3.Value)
        valor4 = CStr(Form1.Pv4Angle4.Value)
        valor5 = CStr(Form1.Pv4Angle5.Value)
        valor6 = CStr(Form1.Pv4Angle6.Value)
        valor7 = CStr(Form1.Pv4Angle7.Value)
        valor8 = CStr(Form1.Pv4Angle8.Value)
        avrDataString = avrDataString & "33: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv angle #4>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv5Angle1.Value)                                        'PV angles
        valor2 = CStr(Form1.Pv5Angle2.Value)
        valor3 = CStr(Form1.Pv5Angle3.Value)
        valor4 = CStr(Form1.Pv5Angle4.Value)
        valor5 = CStr(Form1.Pv5Angle5.Value)
        valor6 = CStr(Form1.Pv5Angle6.Value)
        valor7 = CStr(Form1.Pv5Angle7.Value)
        valor8 = CStr(Form1.Pv5Angle8.Value)
        avrDataString = avrDataString & "34: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv angle #5>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv1Rpm1.Value)                                          'RPM values for PV map
        valor2 = CStr(Form1.Pv1Rpm2.Value)
        valor3 = CStr(Form1.Pv1Rpm3.Value)
        valor4 = CStr(Form1.Pv1Rpm4.Value)
        valor5 = CStr(Form1.Pv1Rpm5.Value)
        valor6 = CStr(Form1.Pv1Rpm6.Value)
        valor7 = CStr(Form1.Pv1Rpm7.Value)
        valor8 = CStr(Form1.Pv1Rpm8.Value)
        avrDataString = avrDataString & "35: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv rev #1>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv2Rpm1.Value)                                          'RPM values for PV map
        valor2 = CStr(Form1.Pv2Rpm2.Value)
        valor3 = CStr(Form1.Pv2Rpm3.Value)
        valor4 = CStr(Form1.Pv2Rpm4.Value)
        valor5 = CStr(Form1.Pv2Rpm5.Value)
        valor6 = CStr(Form1.Pv2Rpm6.Value)
        valor7 = CStr(Form1.Pv2Rpm7.Value)
        valor8 = CStr(Form1.Pv2Rpm8.Value)
        avrDataString = avrDataString & "36: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv rev #2>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv3Rpm1.Value)                                          'RPM values for PV map
        valor2 = CStr(Form1.Pv3Rpm2.Value)
        valor3 = CStr(Form1.Pv3Rpm3.Value)
        valor4 = CStr(Form1.Pv3Rpm4.Value)
        valor5 = CStr(Form1.Pv3Rpm5.Value)
        valor6 = CStr(Form1.Pv3Rpm6.Value)
        valor7 = CStr(Form1.Pv3Rpm7.Value)
        valor8 = CStr(Form1.Pv3Rpm8.Value)
        avrDataString = avrDataString & "37: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv rev #3>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv4Rpm1.Value)                                          'RPM values for PV map
        valor2 = CStr(Form1.Pv4Rpm2.Value)
        valor3 = CStr(Form1.Pv4Rpm3.Value)
        valor4 = CStr(Form1.Pv4Rpm4.Value)
        valor5 = CStr(Form1.Pv4Rpm5.Value)
        valor6 = CStr(Form1.Pv4Rpm6.Value)
        valor7 = CStr(Form1.Pv4Rpm7.Value)
        valor8 = CStr(Form1.Pv4Rpm8.Value)
        avrDataString = avrDataString & "38: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv rev #4>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = CStr(Form1.Pv5Rpm1.Value)                                          'RPM values for PV map
        valor2 = CStr(Form1.Pv5Rpm2.Value)
        valor3 = CStr(Form1.Pv5Rpm3.Value)
        valor4 = CStr(Form1.Pv5Rpm4.Value)
        valor5 = CStr(Form1.Pv5Rpm5.Value)
        valor6 = CStr(Form1.Pv5Rpm6.Value)
        valor7 = CStr(Form1.Pv5Rpm7.Value)
        valor8 = CStr(Form1.Pv5Rpm8.Value)
        avrDataString = avrDataString & "39: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " " & valor7 _
        & " " & valor8 & " <pv rev #5>" & vbCrLf
        '___________________________________________________________________________________________________
        valor1 = "0"
        If Form1.PvMapSw.Checked Then valor1 = "1"                                      'PV map switch status
        avrDataString = avrDataString & "3a: " & valor1 & " <pv sw>" & vbCrLf

        ' Row 3b is "1" when PowerJet1AdvancedMode is checked, otherwise "0".
        valor1 = "0"
        If Form1.PowerJet1AdvancedMode.Checked Then valor1 = "1"                        'Powerjet mode
        avrDataString = avrDataString & "3b: " & valor1 & " <power jet 1 mode>" & vbCrLf

        ' The two TPS settings for power jet 1 go out as separate single-value rows, 3c then 3d.
        valor1 = CStr(Form1.PowerJet1Tps1.Value)                                            'Powerjet TPS 1
        avrDataString = avrDataString & "3c: " & valor1 & " <power jet 1 tps 1>" & vbCrLf

        valor1 = CStr(Form1.PowerJet1Tps2.Value)                                            'Powerjet TPS 2
        avrDataString = avrDataString & "3d: " & valor1 & " <power jet 1 tps 2>" & vbCrLf

        ' Rows 3e, 3f and 40 each carry five rpm values, one row per range in range order 1 to 3.
        ' Row 40 follows 3f because the indices are hexadecimal.
        valor1 = CStr(Form1.PowerJet1Range1Rpm1.Value)                                      'Powerjet Revs Range 1
        valor2 = CStr(Form1.PowerJet1Range1Rpm2.Value)
        valor3 = CStr(Form1.PowerJet1Range1Rpm3.Value)
        valor4 = CStr(Form1.PowerJet1Range1Rpm4.Value)
        valor5 = CStr(Form1.PowerJet1Range1Rpm5.Value)
        avrDataString = avrDataString & "3e: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " <pj 1 rev range 1>" & vbCrLf

        ' Range 2's five rpm values fill row 3f.
        valor1 = CStr(Form1.PowerJet1Range2Rpm1.Value)                                      'Powerjet Revs Range 2
        valor2 = CStr(Form1.PowerJet1Range2Rpm2.Value)
        valor3 = CStr(Form1.PowerJet1Range2Rpm3.Value)
        valor4 = CStr(Form1.PowerJet1Range2Rpm4.Value)
        valor5 = CStr(Form1.PowerJet1Range2Rpm5.Value)
        avrDataString = avrDataString & "3f: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " <pj 1 rev range 2>" & vbCrLf

        ' Range 3's five rpm values fill row 40.
        valor1 = CStr(Form1.PowerJet1Range3Rpm1.Value)                                      'Powerjet Revs Range 3
        valor2 = CStr(Form1.PowerJet1Range3Rpm2.Value)
        valor3 = CStr(Form1.PowerJet1Range3Rpm3.Value)
        valor4 = CStr(Form1.PowerJet1Range3Rpm4.Value)
        valor5 = CStr(Form1.PowerJet1Range3Rpm5.Value)
        avrDataString = avrDataString & "40: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " <pj 1 rev range 3>" & vbCrLf

        ' Rows 41 to 43 each carry six "0"/"1" flags, one more than the five rpm values of the
        ' matching range row. Every flag is reset to "0" before its test, so a checked box never
        ' leaks into the next row.
        valor1 = "0"
        If Form1.PowerJet1Range1Onoff1.Checked Then valor1 = "1"                        'Powerjet on/off
        valor2 = "0"
        If Form1.PowerJet1Range1Onoff2.Checked Then valor2 = "1"
        valor3 = "0"
        If Form1.PowerJet1Range1Onoff3.Checked Then valor3 = "1"
        valor4 = "0"
        If Form1.PowerJet1Range1Onoff4.Checked Then valor4 = "1"
        valor5 = "0"
        If Form1.PowerJet1Range1Onoff5.Checked Then valor5 = "1"
        valor6 = "0"
        If Form1.PowerJet1Range1Onoff6.Checked Then valor6 = "1"
        avrDataString = avrDataString & "41: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " <pj 1 on/off range 1>" & vbCrLf

        ' Range 2's six flags fill row 42, with the same reset-then-test pattern.
        valor1 = "0"
        If Form1.PowerJet1Range2Onoff1.Checked Then valor1 = "1"                        'Powerjet on/off
        valor2 = "0"
        If Form1.PowerJet1Range2Onoff2.Checked Then valor2 = "1"
        valor3 = "0"
        If Form1.PowerJet1Range2Onoff3.Checked Then valor3 = "1"
        valor4 = "0"
        If Form1.PowerJet1Range2Onoff4.Checked Then valor4 = "1"
        valor5 = "0"
        If Form1.PowerJet1Range2Onoff5.Checked Then valor5 = "1"
        valor6 = "0"
        If Form1.PowerJet1Range2Onoff6.Checked Then valor6 = "1"
        avrDataString = avrDataString & "42: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " <pj 1 on/off range 2>" & vbCrLf

        ' Range 3's six flags fill row 43.
        valor1 = "0"
        If Form1.PowerJet1Range3Onoff1.Checked Then valor1 = "1"                        'Powerjet on/off
        valor2 = "0"
        If Form1.PowerJet1Range3Onoff2.Checked Then valor2 = "1"
        valor3 = "0"
        If Form1.PowerJet1Range3Onoff3.Checked Then valor3 = "1"
        valor4 = "0"
        If Form1.PowerJet1Range3Onoff4.Checked Then valor4 = "1"
        valor5 = "0"
        If Form1.PowerJet1Range3Onoff5.Checked Then valor5 = "1"
        valor6 = "0"
        If Form1.PowerJet1Range3Onoff6.Checked Then valor6 = "1"
        ' This is the final row. Like every row it ends with CRLF, so the finished buffer always
        ' ends with CRLF and holds 68 rows, indices 00 to 43.
        avrDataString = avrDataString & "43: " & valor1 & " " & valor2 & " " & valor3 & " " & valor4 & " " & valor5 & " " & valor6 & " <pj 1 on/off range 3>" & vbCrLf

    End Sub


End Module
