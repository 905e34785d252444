Partial Module pdci11v_mod

    ''' <summary>
    ''' Fills the main screen from avrDataString one tagged field at a time, in a fixed order. Each
    ''' field is located with GetDataPosition by tag and index, measured with GetDataLength from
    ''' that position, and cut out with Substring. Each box is written as soon as its value is read.
    ''' If any step throws, the boxes before it already show the new data and the boxes after it
    ''' keep their old contents. avrDataString itself is only read here, never assigned.
    ''' </summary>
    Sub ShowDataString()

        ' Holds the text of the current single-value field between its Substring and its box. Each
        ' single read overwrites it. The table loops cut straight into their boxes and never touch
        ' it, so after a loop it still holds the last single field read before that loop.
        Dim dataString As String
        ' Reused for every field. It is reassigned from GetDataLength right before each Substring,
        ' so no length from an earlier field is ever used. As a UInteger it cannot hold a negative
        ' length.
        Dim dataValue As UInteger
        ' Passed as the zero-based start index of every Substring, so it marks the first character
        ' that gets cut out. Like dataValue, it is refreshed from GetDataPosition before every
        ' cut, so each field is found on its own and not from where the previous one ended.
        Dim dataPosition As UInteger

        ' Cleared first so an error left from an earlier call is not reported again. This method
        ' never sets dataError to 1 itself, so the check at the end only sees a value set by the
        ' calls made while it runs.
        dataError = 0

        '******************************************************************************************************************************
        'Update screen
        '******************************************************************************************************************************

        dataPosition = GetDataPosition(avrDataString, "05:", 0)
        ' dataValue holds the length of the field text, not the field's value. It becomes the
        ' count argument of the Substring on the next line.
        dataValue = GetDataLength(avrDataString, dataPosition)
        ' Substring throws ArgumentOutOfRangeException when dataPosition plus dataValue runs past
        ' the end of avrDataString. That exception leaves this method before the error check at
        ' the bottom, so no "Data error!" box appears for it. Both UInteger arguments are narrowed
        ' to Integer here, so a value above Integer.MaxValue throws OverflowException instead.
        ' Every Substring call below follows the same rules.
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' Single-value fields are read at index 0 and shown exactly as received. No range or
        ' format check is made here.
        Form1.StaticAngle.Text = dataString

        ' Tags step in hexadecimal. Here 05: to 09: are followed by 0a: to 0f: and then 10:, and
        ' later 1a: to 1f: sit between 19: and 20:.
        dataPosition = GetDataPosition(avrDataString, "06:", 0)
        ' Same three-step read, for tag 06:. For example, a position of 10 and a length of 4 copy
        ' the characters at indexes 10 to 13 into RevLimit. A length of 0 copies an empty string,
        ' which a Text property accepts without error.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.RevLimit.Text = dataString

        ' Tag 07: at index 0 fills DelayComp. Only index 0 is ever requested for this tag, so any
        ' further value stored under 07: is not read by this method.
        dataPosition = GetDataPosition(avrDataString, "07:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.DelayComp.Text = dataString

        ' Tag 08: fills PulsesPerRev as raw text. Nothing here turns it into a number, so a
        ' non-numeric reply reaches the box unchanged and raises no exception in this method.
        dataPosition = GetDataPosition(avrDataString, "08:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PulsesPerRev.Text = dataString

        ' Tag 09: fills IgnMap, the last of the five single text fields read before the ignition
        ' tables. IgnMap is a text box here, while IgnMapSw is a separate checked flag read later
        ' from 24:.
        dataPosition = GetDataPosition(avrDataString, "09:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.IgnMap.Text = dataString


        'Ignition map 1 for tps 1
        Dim a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11, a12, a13, a14, a15, a16, a17, a18, a20, a21, a22, a23, a24, a25, a26, a27, a28, a29, a30, a31, a32, a33, a34, a35, a36 As Byte
        ' The As Byte clause applies to every name in the Dim list above, so a1 to a36 are all
        ' Byte. Here 0 To 11 gives 12 passes, one per Angle box. If the bound were raised, the
        ' extra passes would still call GetDataPosition and GetDataLength but write nothing. If it
        ' were lowered, the last boxes would keep stale text.
        For a1 = 0 To 11
            ' The loop counter is the index argument, so pass n asks for value n under tag 0a:.
            ' The position is looked up again from the tag on every pass rather than carried over
            ' from the previous value.
            dataPosition = GetDataPosition(avrDataString, "0a:", a1)
            ' Receives the position just found for index a1, so the length always belongs to the
            ' same value that the If line below cuts out. Both lookups run on all twelve passes,
            ' so tag 0a: gets 12 position lookups and 12 length lookups.
            dataValue = GetDataLength(avrDataString, dataPosition)
            ' A single-line If evaluates its Substring only when the condition is true. Each pass
            ' therefore cuts out exactly one value, even though all twelve conditions are tested.
            If a1 = 0 Then Form1.Ign1Tps1Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            ' The box number is always the loop index plus one. Index 1 lands in Angle2, and index
            ' 11 lands in Angle12.
            If a1 = 1 Then Form1.Ign1Tps1Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 2 Then Form1.Ign1Tps1Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 3 Then Form1.Ign1Tps1Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 4 Then Form1.Ign1Tps1Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 5 Then Form1.Ign1Tps1Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 6 Then Form1.Ign1Tps1Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 7 Then Form1.Ign1Tps1Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 8 Then Form1.Ign1Tps1Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 9 Then Form1.Ign1Tps1Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a1 = 10 Then Form1.Ign1Tps1Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            ' Index 11 is the last value requested under 0a:, so any value stored under that tag
            ' beyond it is never shown.
            If a1 = 11 Then Form1.Ign1Tps1Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 1
        For a2 = 0 To 11
            ' Same pattern as the loop above, for tag 0b:. The index again runs 0 to 11 and
            ' selects the box.
            dataPosition = GetDataPosition(avrDataString, "0b:", a2)
            ' If a call throws while index k is being read, Ign2Tps1Angle1 up to Angle k already
            ' hold new text. For example, a failure at index 4 leaves Angle1 to Angle4 updated,
            ' while Angle5 to Angle12 and every later box keep their old contents.
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a2 = 0 Then Form1.Ign2Tps1Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 1 Then Form1.Ign2Tps1Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 2 Then Form1.Ign2Tps1Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 3 Then Form1.Ign2Tps1Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 4 Then Form1.Ign2Tps1Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 5 Then Form1.Ign2Tps1Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 6 Then Form1.Ign2Tps1Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 7 Then Form1.Ign2Tps1Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 8 Then Form1.Ign2Tps1Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 9 Then Form1.Ign2Tps1Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 10 Then Form1.Ign2Tps1Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a2 = 11 Then Form1.Ign2Tps1Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 1 for tps 2
        For a3 = 0 To 11
            ' Tag 0c: fills the map 1 tps 2 Angle row. Each Angle tag and the Rpm tag for the same
            ' map and tps differ by 6 in hex: 0c: pairs with 12:, just as 0a: pairs with 10:.
            dataPosition = GetDataPosition(avrDataString, "0c:", a3)
            dataValue = GetDataLength(avrDataString, dataPosition)
            ' Only equality with the index decides which line fires, so reordering these twelve
            ' lines would not change which box receives which value.
            If a3 = 0 Then Form1.Ign1Tps2Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 1 Then Form1.Ign1Tps2Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 2 Then Form1.Ign1Tps2Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 3 Then Form1.Ign1Tps2Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 4 Then Form1.Ign1Tps2Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 5 Then Form1.Ign1Tps2Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 6 Then Form1.Ign1Tps2Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 7 Then Form1.Ign1Tps2Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 8 Then Form1.Ign1Tps2Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 9 Then Form1.Ign1Tps2Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 10 Then Form1.Ign1Tps2Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a3 = 11 Then Form1.Ign1Tps2Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 2
        For a4 = 0 To 11
            ' Tag 0d: fills the map 2 tps 2 Angle row. Its Rpm partner is 13:, and both are read
            ' over indexes 0 to 11.
            dataPosition = GetDataPosition(avrDataString, "0d:", a4)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a4 = 0 Then Form1.Ign2Tps2Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 1 Then Form1.Ign2Tps2Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 2 Then Form1.Ign2Tps2Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 3 Then Form1.Ign2Tps2Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 4 Then Form1.Ign2Tps2Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 5 Then Form1.Ign2Tps2Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 6 Then Form1.Ign2Tps2Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 7 Then Form1.Ign2Tps2Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 8 Then Form1.Ign2Tps2Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 9 Then Form1.Ign2Tps2Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 10 Then Form1.Ign2Tps2Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a4 = 11 Then Form1.Ign2Tps2Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 1 for tps 3
        For a5 = 0 To 11
            ' Tag 0e: fills the map 1 tps 3 Angle row. Its Rpm partner is 14:, six tags later in
            ' hex.
            dataPosition = GetDataPosition(avrDataString, "0e:", a5)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a5 = 0 Then Form1.Ign1Tps3Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 1 Then Form1.Ign1Tps3Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 2 Then Form1.Ign1Tps3Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 3 Then Form1.Ign1Tps3Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 4 Then Form1.Ign1Tps3Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 5 Then Form1.Ign1Tps3Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 6 Then Form1.Ign1Tps3Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 7 Then Form1.Ign1Tps3Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 8 Then Form1.Ign1Tps3Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 9 Then Form1.Ign1Tps3Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 10 Then Form1.Ign1Tps3Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a5 = 11 Then Form1.Ign1Tps3Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 3
        For a6 = 0 To 11
            ' Tag 0f: fills the map 2 tps 3 Angle row and is the last of the six Angle tables. Its
            ' Rpm partner is 15:.
            dataPosition = GetDataPosition(avrDataString, "0f:", a6)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a6 = 0 Then Form1.Ign2Tps3Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 1 Then Form1.Ign2Tps3Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 2 Then Form1.Ign2Tps3Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 3 Then Form1.Ign2Tps3Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 4 Then Form1.Ign2Tps3Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 5 Then Form1.Ign2Tps3Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 6 Then Form1.Ign2Tps3Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 7 Then Form1.Ign2Tps3Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 8 Then Form1.Ign2Tps3Angle9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 9 Then Form1.Ign2Tps3Angle10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a6 = 10 Then Form1.Ign2Tps3Angle11.Text = avrDataString.Substring(dataPosition, dataValue)
            ' If nothing has thrown, this pass completes all 72 Angle boxes, six tables of twelve,
            ' and no Rpm box has been touched yet.
            If a6 = 11 Then Form1.Ign2Tps3Angle12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 1 for tps 1
        For a7 = 0 To 11
            ' Tags 10: to 15: fill the Rpm boxes in the same map and tps order that 0a: to 0f:
            ' used for the Angle boxes. 10: and 11: are maps 1 and 2 for tps 1, 12: and 13: for
            ' tps 2, and 14: and 15: for tps 3. Each Rpm table has the same 12 points as its Angle
            ' table.
            dataPosition = GetDataPosition(avrDataString, "10:", a7)
            ' Like the Angle loops, the Rpm loops cut values straight into their boxes without
            ' going through dataString. It therefore still holds the IgnMap text from 09: until
            ' tag 16: is read.
            dataValue = GetDataLength(avrDataString, dataPosition)
            ' Ign1Tps1Rpm1 takes index 0, the same index that filled Ign1Tps1Angle1. Box n of an
            ' Rpm row and box n of its Angle row therefore come from the same index of their
            ' paired tags.
            If a7 = 0 Then Form1.Ign1Tps1Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 1 Then Form1.Ign1Tps1Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 2 Then Form1.Ign1Tps1Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 3 Then Form1.Ign1Tps1Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 4 Then Form1.Ign1Tps1Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 5 Then Form1.Ign1Tps1Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 6 Then Form1.Ign1Tps1Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 7 Then Form1.Ign1Tps1Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 8 Then Form1.Ign1Tps1Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 9 Then Form1.Ign1Tps1Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 10 Then Form1.Ign1Tps1Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a7 = 11 Then Form1.Ign1Tps1Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 1
        For a8 = 0 To 11
            ' Tag 11: fills the map 2 tps 1 Rpm row. Its Angle partner is 0b:.
            dataPosition = GetDataPosition(avrDataString, "11:", a8)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a8 = 0 Then Form1.Ign2Tps1Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 1 Then Form1.Ign2Tps1Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 2 Then Form1.Ign2Tps1Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 3 Then Form1.Ign2Tps1Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 4 Then Form1.Ign2Tps1Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 5 Then Form1.Ign2Tps1Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 6 Then Form1.Ign2Tps1Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 7 Then Form1.Ign2Tps1Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 8 Then Form1.Ign2Tps1Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 9 Then Form1.Ign2Tps1Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 10 Then Form1.Ign2Tps1Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a8 = 11 Then Form1.Ign2Tps1Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 1 for tps 2
        For a9 = 0 To 11
            ' Tag 12: fills the map 1 tps 2 Rpm row, paired with the 0c: Angle row.
            dataPosition = GetDataPosition(avrDataString, "12:", a9)
            ' A length of 0 here puts an empty string in the box. The Rpm rows are plain Text, so
            ' that raises no error.
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a9 = 0 Then Form1.Ign1Tps2Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 1 Then Form1.Ign1Tps2Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 2 Then Form1.Ign1Tps2Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 3 Then Form1.Ign1Tps2Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 4 Then Form1.Ign1Tps2Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 5 Then Form1.Ign1Tps2Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 6 Then Form1.Ign1Tps2Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 7 Then Form1.Ign1Tps2Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 8 Then Form1.Ign1Tps2Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 9 Then Form1.Ign1Tps2Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 10 Then Form1.Ign1Tps2Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a9 = 11 Then Form1.Ign1Tps2Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 2
        For a10 = 0 To 11
            ' Tag 13: fills the map 2 tps 2 Rpm row, paired with 0d:.
            dataPosition = GetDataPosition(avrDataString, "13:", a10)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a10 = 0 Then Form1.Ign2Tps2Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 1 Then Form1.Ign2Tps2Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 2 Then Form1.Ign2Tps2Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 3 Then Form1.Ign2Tps2Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 4 Then Form1.Ign2Tps2Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 5 Then Form1.Ign2Tps2Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 6 Then Form1.Ign2Tps2Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 7 Then Form1.Ign2Tps2Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 8 Then Form1.Ign2Tps2Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 9 Then Form1.Ign2Tps2Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 10 Then Form1.Ign2Tps2Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a10 = 11 Then Form1.Ign2Tps2Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 1 for tps 3
        For a11 = 0 To 11
            ' Tag 14: fills the map 1 tps 3 Rpm row, paired with 0e:.
            dataPosition = GetDataPosition(avrDataString, "14:", a11)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a11 = 0 Then Form1.Ign1Tps3Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 1 Then Form1.Ign1Tps3Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 2 Then Form1.Ign1Tps3Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 3 Then Form1.Ign1Tps3Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 4 Then Form1.Ign1Tps3Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 5 Then Form1.Ign1Tps3Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 6 Then Form1.Ign1Tps3Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 7 Then Form1.Ign1Tps3Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 8 Then Form1.Ign1Tps3Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 9 Then Form1.Ign1Tps3Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 10 Then Form1.Ign1Tps3Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a11 = 11 Then Form1.Ign1Tps3Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Ignition map 2 for tps 3
        For a12 = 0 To 11
            ' Tag 15: fills the map 2 tps 3 Rpm row, paired with 0f:. When this loop ends without
            ' an exception, 72 Rpm boxes have been written, matching the 72 Angle boxes.
            dataPosition = GetDataPosition(avrDataString, "15:", a12)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a12 = 0 Then Form1.Ign2Tps3Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 1 Then Form1.Ign2Tps3Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 2 Then Form1.Ign2Tps3Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 3 Then Form1.Ign2Tps3Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 4 Then Form1.Ign2Tps3Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 5 Then Form1.Ign2Tps3Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 6 Then Form1.Ign2Tps3Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 7 Then Form1.Ign2Tps3Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 8 Then Form1.Ign2Tps3Rpm9.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 9 Then Form1.Ign2Tps3Rpm10.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 10 Then Form1.Ign2Tps3Rpm11.Text = avrDataString.Substring(dataPosition, dataValue)
            If a12 = 11 Then Form1.Ign2Tps3Rpm12.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 16: carries two values read with index 0 and 1. IgnMap1Points and IgnMap2Points
        ' differ only by that index, so swapping the indexes swaps the two boxes.
        dataPosition = GetDataPosition(avrDataString, "16:", 0)
        ' Measures the index 0 value of 16:, which is cut into dataString on the next line.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.IgnMap1Points.Text = dataString

        ' Looked up again from the tag with index 1 rather than by adding the previous length to
        ' the previous position, so this read does not depend on where the index 0 value ended.
        dataPosition = GetDataPosition(avrDataString, "16:", 1)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.IgnMap2Points.Text = dataString

        ' Tag 17: at index 0 drives TpsEnable.
        dataPosition = GetDataPosition(avrDataString, "17:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        ' Overwrites dataString, which held the 16: index 1 text. That text was already written to
        ' IgnMap2Points, so the box is not affected.
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' CBool on a string accepts "True" or "False" in any letter case, or a number, where "0"
        ' gives False and any other number gives True. Empty text or any other word throws
        ' InvalidCastException. Every flag field read into a Checked property must therefore come
        ' back non-empty and in one of those forms.
        Form1.TpsEnable.Checked = CBool(dataString)

        ' Tag 18: fills TpsClose. It is read only after TpsEnable has converted, so a bad 17: flag
        ' leaves TpsClose and TpsOpen with their old text.
        dataPosition = GetDataPosition(avrDataString, "18:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' TpsClose and TpsOpen are shown as text, so unlike the flags above, any content, empty
        ' included, is accepted.
        Form1.TpsClose.Text = dataString

        ' Tag 19: fills TpsOpen, the last single field before the solenoid tables.
        dataPosition = GetDataPosition(avrDataString, "19:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.TpsOpen.Text = dataString

        'Solenoid 1
        For a13 = 0 To 7
            ' Each solenoid table has 8 points, read as index 0 to 7. Tags 1a: to 1c: fill the Rpm
            ' boxes for tps 1 to 3, and 1d: to 1f: below fill the Angle boxes in the same order.
            dataPosition = GetDataPosition(avrDataString, "1a:", a13)
            ' The solenoid loops dispatch to boxes the same way as the ignition loops, but with 8
            ' tests per pass instead of 12.
            dataValue = GetDataLength(avrDataString, dataPosition)
            ' Box numbering again follows the index plus one: index 0 goes to SolTps1Rpm1 and
            ' index 7 goes to SolTps1Rpm8.
            If a13 = 0 Then Form1.SolTps1Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 1 Then Form1.SolTps1Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 2 Then Form1.SolTps1Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 3 Then Form1.SolTps1Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 4 Then Form1.SolTps1Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 5 Then Form1.SolTps1Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 6 Then Form1.SolTps1Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a13 = 7 Then Form1.SolTps1Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Solenoid 2
        For a14 = 0 To 7
            ' Tag 1b: fills the tps 2 Rpm row. Its Angle partner is 1e:, three tags later in hex.
            dataPosition = GetDataPosition(avrDataString, "1b:", a14)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a14 = 0 Then Form1.SolTps2Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 1 Then Form1.SolTps2Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 2 Then Form1.SolTps2Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 3 Then Form1.SolTps2Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 4 Then Form1.SolTps2Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 5 Then Form1.SolTps2Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 6 Then Form1.SolTps2Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a14 = 7 Then Form1.SolTps2Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Solenoid 3
        For a15 = 0 To 7
            ' Tag 1c: fills the tps 3 Rpm row and pairs with the 1f: Angle row.
            dataPosition = GetDataPosition(avrDataString, "1c:", a15)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a15 = 0 Then Form1.SolTps3Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 1 Then Form1.SolTps3Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 2 Then Form1.SolTps3Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 3 Then Form1.SolTps3Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 4 Then Form1.SolTps3Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 5 Then Form1.SolTps3Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 6 Then Form1.SolTps3Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a15 = 7 Then Form1.SolTps3Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Solenoid 1
        For a16 = 0 To 7
            ' Tags 1d: to 1f: fill the Angle boxes, while 1a: to 1c: above filled the Rpm boxes
            ' for the same three solenoid tables. Each Angle loop must keep the same bound of 7 as
            ' its Rpm loop so both rows are filled.
            dataPosition = GetDataPosition(avrDataString, "1d:", a16)
            ' The Angle rows are read only after all three Rpm rows, so a failure in any solenoid
            ' Rpm loop leaves all 24 solenoid Angle boxes unchanged.
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a16 = 0 Then Form1.SolTps1Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 1 Then Form1.SolTps1Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 2 Then Form1.SolTps1Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 3 Then Form1.SolTps1Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 4 Then Form1.SolTps1Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 5 Then Form1.SolTps1Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 6 Then Form1.SolTps1Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a16 = 7 Then Form1.SolTps1Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Solenoid 2
        For a17 = 0 To 7
            ' Tag 1e: fills the tps 2 Angle row, the partner of 1b:.
            dataPosition = GetDataPosition(avrDataString, "1e:", a17)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a17 = 0 Then Form1.SolTps2Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 1 Then Form1.SolTps2Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 2 Then Form1.SolTps2Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 3 Then Form1.SolTps2Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 4 Then Form1.SolTps2Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 5 Then Form1.SolTps2Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 6 Then Form1.SolTps2Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a17 = 7 Then Form1.SolTps2Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Solenoid 3
        For a18 = 0 To 7
            ' Tag 1f: fills the tps 3 Angle row. Once it finishes, all 48 solenoid boxes have been
            ' written: three Rpm rows and three Angle rows of 8 each.
            dataPosition = GetDataPosition(avrDataString, "1f:", a18)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a18 = 0 Then Form1.SolTps3Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 1 Then Form1.SolTps3Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 2 Then Form1.SolTps3Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 3 Then Form1.SolTps3Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 4 Then Form1.SolTps3Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 5 Then Form1.SolTps3Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 6 Then Form1.SolTps3Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a18 = 7 Then Form1.SolTps3Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 20: at index 0 goes to ShiftLight as raw text, with no check on its form.
        dataPosition = GetDataPosition(avrDataString, "20:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.ShiftLight.Text = dataString

        ' Tag 21: fills ShiftKillTime the same way, as unchecked text.
        dataPosition = GetDataPosition(avrDataString, "21:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.ShiftKillTime.Text = dataString

        ' Tag 22: holds the SmartShift flag at index 0.
        dataPosition = GetDataPosition(avrDataString, "22:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' SmartShift, TctMode and IgnMapSw are filled through CBool under the same rule as
        ' TpsEnable. A field that is empty or not a number or True/False stops the method here.
        Form1.SmartShift.Checked = CBool(dataString)

        ' Tag 23: is read only if SmartShift converted without error, so a bad 22: value also
        ' leaves TctMode and IgnMapSw unchanged.
        dataPosition = GetDataPosition(avrDataString, "23:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.TctMode.Checked = CBool(dataString)

        ' Tag 24: goes to IgnMapSw, a checked flag kept apart from the IgnMap text box filled from
        ' 09:.
        dataPosition = GetDataPosition(avrDataString, "24:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.IgnMapSw.Checked = CBool(dataString)

        ' Tag 25: fills Advance as text. As with every Text field, an empty value just shows an
        ' empty box instead of raising an error.
        dataPosition = GetDataPosition(avrDataString, "25:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.Advance.Text = dataString

        ' Tag 26: holds four values under one tag, read by index 0 to 3 as on rpm, off rpm, on tps
        ' and off tps. The index alone decides which box each value lands in.
        dataPosition = GetDataPosition(avrDataString, "26:", 0)
        ' Measures index 0 of 26:, the on rpm value for power jet 1.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1OnRpm.Text = dataString

        ' Index 1 of 26: is found by a fresh lookup from the tag, independent of where index 0
        ' ended.
        dataPosition = GetDataPosition(avrDataString, "26:", 1)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1OffRpm.Text = dataString

        ' Index 2 of 26: fills PowerJet1OnTps.
        dataPosition = GetDataPosition(avrDataString, "26:", 2)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1OnTps.Text = dataString

        ' Index 3 is the last of the four 26: values, and nothing above 3 is requested from this
        ' tag.
        dataPosition = GetDataPosition(avrDataString, "26:", 3)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1OffTps.Text = dataString

        ' Tag 27: uses the same four-index layout as 26:, this time for power jet 2.
        dataPosition = GetDataPosition(avrDataString, "27:", 0)
        ' Index 0 of 27:. The boxes match 26: index for index, with PowerJet2 in place of
        ' PowerJet1.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet2OnRpm.Text = dataString

        dataPosition = GetDataPosition(avrDataString, "27:", 1)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet2OffRpm.Text = dataString

        dataPosition = GetDataPosition(avrDataString, "27:", 2)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet2OnTps.Text = dataString

        ' Index 3 of 27: fills PowerJet2OffTps and completes the eight power jet values.
        dataPosition = GetDataPosition(avrDataString, "27:", 3)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet2OffTps.Text = dataString

        ' Tag 28: holds the DutySolenoidEnable flag at index 0.
        dataPosition = GetDataPosition(avrDataString, "28:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' Uses the same CBool rule as TpsEnable. A bad value throws before HighLevelStop and
        ' everything after it is written.
        Form1.DutySolenoidEnable.Checked = CBool(dataString)

        ' Tag 29: fills HighLevelStop, also through CBool, so it too needs text that is a number
        ' or True/False.
        dataPosition = GetDataPosition(avrDataString, "29:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.HighLevelStop.Checked = CBool(dataString)

        ' Tag 2a: fills PvMap as text. The checked flag PvMapSw is read much later, from 3a:.
        dataPosition = GetDataPosition(avrDataString, "2a:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PvMap.Text = dataString

        ' Tag 2b: fills PvClosePosition as unchecked text.
        dataPosition = GetDataPosition(avrDataString, "2b:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PvClosePosition.Text = dataString

        ' Tag 2c: fills PvOpenPosition the same way.
        dataPosition = GetDataPosition(avrDataString, "2c:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PvOpenPosition.Text = dataString

        ' Tag 2d: fills PvDeviation. Tags 2b: to 2d: are all plain text fields read at index 0.
        dataPosition = GetDataPosition(avrDataString, "2d:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PvDeviation.Text = dataString

        ' Tag 2e: at index 0 feeds the PowerUpTest flag.
        dataPosition = GetDataPosition(avrDataString, "2e:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' PowerUpTest goes through CBool like the other flags. A value that is empty or neither a
        ' number nor True/False stops the method before any Pv table is filled.
        Form1.PowerUpTest.Checked = CBool(dataString)

        'Valve map
        For a20 = 0 To 4
            ' Tag 2f: holds five values, read as index 0 to 4, one for each PvMapNPoints box.
            dataPosition = GetDataPosition(avrDataString, "2f:", a20)
            ' Indexes 0 to 4 map to PvMap1Points through PvMap5Points, following the same index
            ' plus one rule as the tables.
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a20 = 0 Then Form1.PvMap1Points.Text = avrDataString.Substring(dataPosition, dataValue)
            If a20 = 1 Then Form1.PvMap2Points.Text = avrDataString.Substring(dataPosition, dataValue)
            If a20 = 2 Then Form1.PvMap3Points.Text = avrDataString.Substring(dataPosition, dataValue)
            If a20 = 3 Then Form1.PvMap4Points.Text = avrDataString.Substring(dataPosition, dataValue)
            ' Index 4 is the last one requested from 2f:. The five counts here and the five Pv
            ' tables below are both numbered 1 to 5.
            If a20 = 4 Then Form1.PvMap5Points.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        'Valve angles
        For a21 = 0 To 7
            ' Tags 30: to 34: hold eight Angle values each for Pv1 to Pv5, read as index 0 to 7.
            dataPosition = GetDataPosition(avrDataString, "30:", a21)
            ' Measures value a21 of 30:, the Pv1 Angle row.
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a21 = 0 Then Form1.Pv1Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 1 Then Form1.Pv1Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 2 Then Form1.Pv1Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 3 Then Form1.Pv1Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 4 Then Form1.Pv1Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 5 Then Form1.Pv1Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 6 Then Form1.Pv1Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a21 = 7 Then Form1.Pv1Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 31: fills the Pv2 Angle row over indexes 0 to 7, the same eight points as the Pv1
        ' row from 30:.
        For a22 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "31:", a22)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a22 = 0 Then Form1.Pv2Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 1 Then Form1.Pv2Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 2 Then Form1.Pv2Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 3 Then Form1.Pv2Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 4 Then Form1.Pv2Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 5 Then Form1.Pv2Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 6 Then Form1.Pv2Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a22 = 7 Then Form1.Pv2Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 32: fills the Pv3 Angle row.
        For a23 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "32:", a23)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a23 = 0 Then Form1.Pv3Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 1 Then Form1.Pv3Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 2 Then Form1.Pv3Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 3 Then Form1.Pv3Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 4 Then Form1.Pv3Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 5 Then Form1.Pv3Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 6 Then Form1.Pv3Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a23 = 7 Then Form1.Pv3Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 33: fills the Pv4 Angle row.
        For a24 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "33:", a24)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a24 = 0 Then Form1.Pv4Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 1 Then Form1.Pv4Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 2 Then Form1.Pv4Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 3 Then Form1.Pv4Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 4 Then Form1.Pv4Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 5 Then Form1.Pv4Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 6 Then Form1.Pv4Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a24 = 7 Then Form1.Pv4Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 34: fills the Pv5 Angle row, the last Pv Angle row. After it, 40 Pv Angle boxes have
        ' been written, five rows of 8.
        For a25 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "34:", a25)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a25 = 0 Then Form1.Pv5Angle1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 1 Then Form1.Pv5Angle2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 2 Then Form1.Pv5Angle3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 3 Then Form1.Pv5Angle4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 4 Then Form1.Pv5Angle5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 5 Then Form1.Pv5Angle6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 6 Then Form1.Pv5Angle7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a25 = 7 Then Form1.Pv5Angle8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tags 35: to 39: hold eight Rpm values each for Pv1 to Pv5, in the same order as the
        ' Angle tags 30: to 34:. Each Rpm loop uses the same bound of 7 as its Angle loop.
        For a26 = 0 To 7
            ' Tag 35: fills the Pv1 Rpm row. Each Pv Rpm tag is five above its Angle tag in hex:
            ' 35: pairs with 30:, and 39: pairs with 34:.
            dataPosition = GetDataPosition(avrDataString, "35:", a26)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a26 = 0 Then Form1.Pv1Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 1 Then Form1.Pv1Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 2 Then Form1.Pv1Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 3 Then Form1.Pv1Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 4 Then Form1.Pv1Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 5 Then Form1.Pv1Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 6 Then Form1.Pv1Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a26 = 7 Then Form1.Pv1Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 36: fills the Pv2 Rpm row, the partner of 31:.
        For a27 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "36:", a27)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a27 = 0 Then Form1.Pv2Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 1 Then Form1.Pv2Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 2 Then Form1.Pv2Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 3 Then Form1.Pv2Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 4 Then Form1.Pv2Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 5 Then Form1.Pv2Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 6 Then Form1.Pv2Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a27 = 7 Then Form1.Pv2Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 37: fills the Pv3 Rpm row, the partner of 32:.
        For a28 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "37:", a28)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a28 = 0 Then Form1.Pv3Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 1 Then Form1.Pv3Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 2 Then Form1.Pv3Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 3 Then Form1.Pv3Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 4 Then Form1.Pv3Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 5 Then Form1.Pv3Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 6 Then Form1.Pv3Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a28 = 7 Then Form1.Pv3Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 38: fills the Pv4 Rpm row, the partner of 33:.
        For a29 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "38:", a29)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a29 = 0 Then Form1.Pv4Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 1 Then Form1.Pv4Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 2 Then Form1.Pv4Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 3 Then Form1.Pv4Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 4 Then Form1.Pv4Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 5 Then Form1.Pv4Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 6 Then Form1.Pv4Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a29 = 7 Then Form1.Pv4Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 39: fills the Pv5 Rpm row, the partner of 34:, and completes all 80 Pv table boxes.
        For a30 = 0 To 7
            dataPosition = GetDataPosition(avrDataString, "39:", a30)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a30 = 0 Then Form1.Pv5Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 1 Then Form1.Pv5Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 2 Then Form1.Pv5Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 3 Then Form1.Pv5Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 4 Then Form1.Pv5Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 5 Then Form1.Pv5Rpm6.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 6 Then Form1.Pv5Rpm7.Text = avrDataString.Substring(dataPosition, dataValue)
            If a30 = 7 Then Form1.Pv5Rpm8.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' PvMapSw and PowerJet1AdvancedMode go through CBool, so each needs a numeric or
        ' True/False field.
        dataPosition = GetDataPosition(avrDataString, "3a:", 0)
        ' Measures the PvMapSw flag at index 0 of 3a:.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        ' Written only after all 80 Pv table boxes, so a bad 3a: value leaves those tables already
        ' showing the new data.
        Form1.PvMapSw.Checked = CBool(dataString)

        ' Tag 3b: at index 0 is the PowerJet1AdvancedMode flag.
        dataPosition = GetDataPosition(avrDataString, "3b:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1AdvancedMode.Checked = CBool(dataString)

        ' PowerJet1Tps1 and PowerJet1Tps2 come from two separate tags, 3c: and 3d:, each read at
        ' index 0. Tag 26: instead packed several values under one tag.
        dataPosition = GetDataPosition(avrDataString, "3c:", 0)
        ' Tag 3c: at index 0 fills PowerJet1Tps1 as text.
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1Tps1.Text = dataString

        ' Tag 3d: fills PowerJet1Tps2. Both Tps boxes take any text, empty included.
        dataPosition = GetDataPosition(avrDataString, "3d:", 0)
        dataValue = GetDataLength(avrDataString, dataPosition)
        dataString = avrDataString.Substring(dataPosition, dataValue)
        Form1.PowerJet1Tps2.Text = dataString

        ' Ranges 1 to 3 of power jet 1 each have five Rpm values (3e:, 3f:, 40:) but six on/off
        ' flags (41:, 42:, 43:). The bound here is 4 and the flag loops use 5. Each bound must
        ' match its own row of boxes.
        For a31 = 0 To 4
            ' Tag 3e: fills the five Range1 Rpm boxes, from index 0 in PowerJet1Range1Rpm1 up to
            ' index 4 in Rpm5.
            dataPosition = GetDataPosition(avrDataString, "3e:", a31)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a31 = 0 Then Form1.PowerJet1Range1Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a31 = 1 Then Form1.PowerJet1Range1Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a31 = 2 Then Form1.PowerJet1Range1Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a31 = 3 Then Form1.PowerJet1Range1Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a31 = 4 Then Form1.PowerJet1Range1Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 3f: fills the Range2 Rpm row over the same five indexes.
        For a32 = 0 To 4
            dataPosition = GetDataPosition(avrDataString, "3f:", a32)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a32 = 0 Then Form1.PowerJet1Range2Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a32 = 1 Then Form1.PowerJet1Range2Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a32 = 2 Then Form1.PowerJet1Range2Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a32 = 3 Then Form1.PowerJet1Range2Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a32 = 4 Then Form1.PowerJet1Range2Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Tag 40: fills the Range3 Rpm row, the last of the 15 range Rpm boxes.
        For a33 = 0 To 4
            dataPosition = GetDataPosition(avrDataString, "40:", a33)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a33 = 0 Then Form1.PowerJet1Range3Rpm1.Text = avrDataString.Substring(dataPosition, dataValue)
            If a33 = 1 Then Form1.PowerJet1Range3Rpm2.Text = avrDataString.Substring(dataPosition, dataValue)
            If a33 = 2 Then Form1.PowerJet1Range3Rpm3.Text = avrDataString.Substring(dataPosition, dataValue)
            If a33 = 3 Then Form1.PowerJet1Range3Rpm4.Text = avrDataString.Substring(dataPosition, dataValue)
            If a33 = 4 Then Form1.PowerJet1Range3Rpm5.Text = avrDataString.Substring(dataPosition, dataValue)
        Next

        ' Six flags per range, read as index 0 to 5.
        For a34 = 0 To 5
            ' Measures flag a34 of 41:, the Range1 on/off row.
            dataPosition = GetDataPosition(avrDataString, "41:", a34)
            dataValue = GetDataLength(avrDataString, dataPosition)
            ' Each flag goes through CBool. A flag that is empty or not a number or True/False
            ' throws, and the remaining flags and the error check at the end are skipped.
            If a34 = 0 Then Form1.PowerJet1Range1Onoff1.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a34 = 1 Then Form1.PowerJet1Range1Onoff2.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a34 = 2 Then Form1.PowerJet1Range1Onoff3.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a34 = 3 Then Form1.PowerJet1Range1Onoff4.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a34 = 4 Then Form1.PowerJet1Range1Onoff5.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a34 = 5 Then Form1.PowerJet1Range1Onoff6.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
        Next

        ' Tag 42: fills the six Range2 on/off flags.
        For a35 = 0 To 5
            dataPosition = GetDataPosition(avrDataString, "42:", a35)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a35 = 0 Then Form1.PowerJet1Range2Onoff1.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a35 = 1 Then Form1.PowerJet1Range2Onoff2.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a35 = 2 Then Form1.PowerJet1Range2Onoff3.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a35 = 3 Then Form1.PowerJet1Range2Onoff4.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a35 = 4 Then Form1.PowerJet1Range2Onoff5.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a35 = 5 Then Form1.PowerJet1Range2Onoff6.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
        Next

        ' Tag 43: fills the six Range3 on/off flags, the last reads in the method. All 18 range
        ' flags go through CBool.
        For a36 = 0 To 5
            dataPosition = GetDataPosition(avrDataString, "43:", a36)
            dataValue = GetDataLength(avrDataString, dataPosition)
            If a36 = 0 Then Form1.PowerJet1Range3Onoff1.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a36 = 1 Then Form1.PowerJet1Range3Onoff2.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a36 = 2 Then Form1.PowerJet1Range3Onoff3.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a36 = 3 Then Form1.PowerJet1Range3Onoff4.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            If a36 = 4 Then Form1.PowerJet1Range3Onoff5.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
            ' Index 5 is the last flag read. Control reaches the error check below only if every
            ' call above returned normally.
            If a36 = 5 Then Form1.PowerJet1Range3Onoff6.Checked = CBool(avrDataString.Substring(dataPosition, dataValue))
        Next

        ' Runs only after every field has been written, so when the message appears the screen
        ' already shows whatever was read, wrong values included. An exception from Substring or
        ' CBool above skips this line entirely.
        If dataError = 1 Then MsgBox("Data error!", MsgBoxStyle.OkOnly, "Error!")

    End Sub

End Module
