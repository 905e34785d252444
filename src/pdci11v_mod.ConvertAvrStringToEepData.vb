' Fills dataArray with a 550-byte EEPROM image built from tagged text, then sets dataArraySize to
' 550. Each field is found by a tag such as "05:" and an occurrence index through GetDataPosition.
' It is measured from that start with GetDataLength, cut out with Substring, converted, and
' written at a fixed offset. Values are stored as raw bytes, as tenths split into two
' little-endian bytes, or as hundredths reduced to one byte, and some slots get constants instead
' of text. The offsets run without gaps from 0 to 549, so resizing any block means shifting every
' later offset by hand.
Partial Module pdci11v_mod
#Region "Convert string from avr file into EEP-memory data array"
    ''' <summary>
    ''' A conversion failure (non-numeric text, or a value outside the byte range) throws partway
    ''' through. That leaves dataArray partly overwritten and dataArraySize unchanged. dataString is
    ''' only read here, even though it is passed ByRef.
    ''' </summary>
    Public Sub ConvertAvrStringToEepData(ByRef dataString As String)

        ' Holds tenths-scaled or plain integer values before they are split into a low byte and a
        ' high byte.
        Dim FieldValue As Integer
        Dim AddrStart As UInt32
        Dim DataLen As UInt32
        ' i is a Byte, but sums like 8 + 2 * i are computed as Integer because the literals are
        ' Integer.
        Dim i As Byte

        ' Контрольная сумма
        AddrStart = GetDataPosition(dataString, "04:", 0)
        ' Exactly two characters are taken here, with no GetDataLength call, so this field must be
        ' two digits wide. CByte parses it as a decimal number: "57" gives 57.
        dataArray(0) = CByte(dataString.Substring(AddrStart, 2))
        dataArray(1) = CByte(dataString.Substring(AddrStart + 2, 2))

        ' Макс. давление
        AddrStart = GetDataPosition(dataString, "05:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' The value is scaled by 10 and rounded into the Integer: "30.5" gives 305 = &H131, which
        ' is stored as &H31 at 2 and &H01 at 3. Only the low 16 bits survive the masks.
        FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10
        dataArray(2) = FieldValue And &HFF
        dataArray(3) = (FieldValue And &HFF00) >> 8

        ' Макс. время охлаждения
        AddrStart = GetDataPosition(dataString, "06:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' The value is divided by 100 and rounded to a whole number when stored. VB rounds half to
        ' even, so "250" gives 2.5 and then 2.
        dataArray(4) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        ' Время перед нанесением клея
        AddrStart = GetDataPosition(dataString, "07:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' The divisor here is 10, so "45" gives 4.5, which rounds to 4.
        dataArray(5) = CDbl(dataString.Substring(AddrStart, DataLen)) / 10

        ' Количество циклов
        AddrStart = GetDataPosition(dataString, "08:", 0)
        DataLen = GetDataLength(dataString, AddrStart)

        ' CByte on the whole text throws OverflowException outside 0..255 and InvalidCastException
        ' on non-numeric text.
        dataArray(6) = CByte(dataString.Substring(AddrStart, DataLen))

        ' Tag "09:" has no heading of its own and fills index 7, directly after the "08:" byte.
        AddrStart = GetDataPosition(dataString, "09:", 0)
        DataLen = GetDataLength(dataString, AddrStart)

        dataArray(7) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 1. Задания по давлению
        For i = 0 To 11
            ' Nothing is read for this block: each of the 12 word slots in 8..31 gets the constant
            ' pair &HAA, &H00. The same filler is written at 80 and 152.
            dataArray(8 + (2 * i)) = &HAA
            dataArray(9 + (2 * i)) = &H0
        Next

        ' 2. Фактические значения d:
        For i = 0 To 11
            ' The loop index doubles as the occurrence number, so the twelve "0a:" values are
            ' taken in the order they occur. Slot i lands at 32 + 2i; for example, i = 11 writes
            ' bytes 54 and 55.
            AddrStart = GetDataPosition(dataString, "0a:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(32 + (2 * i)) = FieldValue And &HFF
            dataArray(33 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 3. Фактические значения i:
        For i = 0 To 11
            ' Same tenths-to-word conversion as the "0a:" block, written into 56..79.
            AddrStart = GetDataPosition(dataString, "0b:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(56 + (2 * i)) = FieldValue And &HFF
            dataArray(57 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 4. Фактические значения g:
        For i = 0 To 11
            dataArray(80 + (2 * i)) = &HAA
            dataArray(81 + (2 * i)) = &H0
        Next

        ' 5. Фактические значения j:
        For i = 0 To 11
            ' Tags "0c:" and "0d:" fill 104..127 and 128..151, keeping the 24-byte stride after
            ' the filler block.
            AddrStart = GetDataPosition(dataString, "0c:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(104 + (2 * i)) = FieldValue And &HFF
            dataArray(105 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 6. Фактические значения k:
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "0d:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(128 + (2 * i)) = FieldValue And &HFF
            dataArray(129 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 7. Фактические значения l:
        For i = 0 To 11
            dataArray(152 + (2 * i)) = &HAA
            dataArray(153 + (2 * i)) = &H0
        Next

        ' 8. Sensor pre-high
        For i = 0 To 11
            ' The words from "0e:" and "0f:" occupy 176..223, so the next block starts at 224.
            AddrStart = GetDataPosition(dataString, "0e:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(176 + (2 * i)) = FieldValue And &HFF
            dataArray(177 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 9. Sensor post-high
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "0f:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10

            dataArray(200 + (2 * i)) = FieldValue And &HFF
            dataArray(201 + (2 * i)) = (FieldValue And &HFF00) >> 8
        Next

        ' 10. Time Deltas
        For i = 0 To 11
            ' These bytes are generated, not read: slot i holds 20 + 10i, giving 20, 30, ... 130.
            ' Identical series are written at 260 and 296, and an eight-entry series is written at
            ' 465.
            dataArray(224 + i) = 20 + (10 * i)
        Next

        ' 11. Pre-high
        For i = 0 To 11
            ' Twelve hundredths bytes per tag: "10:" fills 236..247 and "11:" fills 248..259. For
            ' example, "1500" stores 15.
            AddrStart = GetDataPosition(dataString, "10:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(236 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 12. Post-high
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "11:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(248 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 13. Time Deltas
        For i = 0 To 11
            dataArray(260 + i) = 20 + (10 * i)
        Next

        ' 14. Pre-low
        For i = 0 To 11
            ' The same hundredths conversion applies to tags "12:" through "15:" at 272, 284, 308
            ' and 320. A generated delta table sits at 296, between the second and third of these.
            AddrStart = GetDataPosition(dataString, "12:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(272 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 15. Post-low
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "13:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(284 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 16. Time Deltas
        For i = 0 To 11
            dataArray(296 + i) = 20 + (10 * i)
        Next

        ' 17. Sensor pre-low
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "14:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(308 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 18. Sensor post-low
        For i = 0 To 11
            AddrStart = GetDataPosition(dataString, "15:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(320 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 19. Длительность низкого нормального давления
        dataArray(332) = 5
        ' Index 332 is the constant 5. Occurrences 0 and 1 of "16:" follow as plain bytes at 333
        ' and 334.
        AddrStart = GetDataPosition(dataString, "16:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(333) = CByte(dataString.Substring(AddrStart, DataLen))
        AddrStart = GetDataPosition(dataString, "16:", 1)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(334) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 20. Задержка подачи клея
        AddrStart = GetDataPosition(dataString, "17:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(335) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 21. Таймаут перехода в HALT
        AddrStart = GetDataPosition(dataString, "18:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' CInt is applied with no scaling: "1000" gives &H3E8, stored as &HE8 at 336 and &H03 at
        ' 337. Values above 65535 keep only their low 16 bits.
        FieldValue = CInt(dataString.Substring(AddrStart, DataLen))

        dataArray(336) = FieldValue And &HFF
        dataArray(337) = (FieldValue And &HFF00) >> 8

        ' 22. Таймаут подтверждения входа в HALT
        AddrStart = GetDataPosition(dataString, "19:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        FieldValue = CInt(dataString.Substring(AddrStart, DataLen))

        dataArray(338) = FieldValue And &HFF
        dataArray(339) = (FieldValue And &HFF00) >> 8

        ' 23. Давление дутья
        For i = 0 To 7
            ' Eight-entry blocks begin here. Tags "1a:" to "1c:" become hundredths bytes at 340,
            ' 348 and 356, and "1d:" to "1f:" become raw bytes at 364, 372 and 380.
            AddrStart = GetDataPosition(dataString, "1a:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(340 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 24. Высокая скорость клеенанесения
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "1b:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(348 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 25. Средняя скорость клеенанесения
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "1c:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(356 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 26. Количество импульсов клеенанесения в секунду
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "1d:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(364 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 27. Ширина шва клеенанесения
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "1e:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(372 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 28. Скорость утяжки шва
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "1f:", i)
            DataLen = GetDataLength(dataString, AddrStart)

            dataArray(380 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 29.
        AddrStart = GetDataPosition(dataString, "20:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' Single fields from here pack one byte each up to 392, and only "20:" is divided by 100.
        dataArray(388) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        ' 30.
        AddrStart = GetDataPosition(dataString, "21:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(389) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 31.
        AddrStart = GetDataPosition(dataString, "22:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(390) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 32.
        AddrStart = GetDataPosition(dataString, "23:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(391) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 33.
        AddrStart = GetDataPosition(dataString, "24:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(392) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 34.
        AddrStart = GetDataPosition(dataString, "25:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' And binds more loosely than *, so the product is masked rather than the text: "30" gives
        ' 300, and 300 And &HFF is 44. The product is rounded to an integer for And, and keeping
        ' only the low byte avoids an overflow.
        FieldValue = CDbl(dataString.Substring(AddrStart, DataLen)) * 10 And &HFF
        dataArray(393) = FieldValue

        ' 35.
        AddrStart = GetDataPosition(dataString, "26:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' Tag "26:" has four occurrences with mixed conversions: two hundredths bytes at 394 and
        ' 395, then two raw bytes at 396 and 397. Tag "27:" repeats this layout at 398..401.
        dataArray(394) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        AddrStart = GetDataPosition(dataString, "26:", 1)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(395) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        AddrStart = GetDataPosition(dataString, "26:", 2)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(396) = CByte(dataString.Substring(AddrStart, DataLen))

        AddrStart = GetDataPosition(dataString, "26:", 3)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(397) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 36.
        AddrStart = GetDataPosition(dataString, "27:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(398) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        AddrStart = GetDataPosition(dataString, "27:", 1)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(399) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100

        AddrStart = GetDataPosition(dataString, "27:", 2)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(400) = CByte(dataString.Substring(AddrStart, DataLen))

        AddrStart = GetDataPosition(dataString, "27:", 3)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(401) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 37.
        AddrStart = GetDataPosition(dataString, "28:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(402) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 38.
        AddrStart = GetDataPosition(dataString, "29:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(403) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 39.
        AddrStart = GetDataPosition(dataString, "2a:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(404) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 40.
        AddrStart = GetDataPosition(dataString, "2b:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' Two more little-endian words, "2b:" at 405..406 and "2c:" at 407..408, converted the
        ' same way as "18:".
        FieldValue = CInt(dataString.Substring(AddrStart, DataLen))

        dataArray(405) = FieldValue And &HFF
        dataArray(406) = (FieldValue And &HFF00) >> 8

        ' 41.
        AddrStart = GetDataPosition(dataString, "2c:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        FieldValue = CInt(dataString.Substring(AddrStart, DataLen))

        dataArray(407) = FieldValue And &HFF
        dataArray(408) = (FieldValue And &HFF00) >> 8

        ' 42.
        AddrStart = GetDataPosition(dataString, "2d:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(409) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 43.
        AddrStart = GetDataPosition(dataString, "2e:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(410) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 44.
        dataArray(411) = 2
        ' Index 411 is the constant 2, and five "2f:" bytes fill 412..416.
        For i = 0 To 4
            AddrStart = GetDataPosition(dataString, "2f:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(412 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 45.
        dataArray(424) = &H0
        ' 46.
        For i = 0 To 6
            ' Index 424 was already set to 0, and this loop writes &H64 into 417..423. The two
            ' ranges do not overlap, so together they close the gap up to 425 in either order.
            dataArray(417 + i) = &H64
        Next

        ' 47.
        For i = 0 To 7
            ' Tags "30:" to "34:" are five eight-byte raw blocks running from 425 to 464.
            AddrStart = GetDataPosition(dataString, "30:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(425 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 48.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "31:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(433 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 49.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "32:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(441 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 50.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "33:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(449 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 51.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "34:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(457 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 52.
        For i = 0 To 7
            ' A second generated series with eight entries, 20 through 90, fills 465..472.
            dataArray(465 + i) = 20 + (10 * i)
        Next

        ' 53.
        For i = 0 To 7
            ' Tags "35:" to "39:" are hundredths bytes in eight-byte blocks from 473 to 512.
            AddrStart = GetDataPosition(dataString, "35:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(473 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 54.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "36:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(481 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 55.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "37:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(489 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 56.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "38:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(497 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 57.
        For i = 0 To 7
            AddrStart = GetDataPosition(dataString, "39:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(505 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 58.
        AddrStart = GetDataPosition(dataString, "3a:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        ' Four single bytes, one occurrence each of "3a:" to "3d:", fill 513..516.
        dataArray(513) = CByte(dataString.Substring(AddrStart, DataLen))

        AddrStart = GetDataPosition(dataString, "3b:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(514) = CByte(dataString.Substring(AddrStart, DataLen))

        AddrStart = GetDataPosition(dataString, "3c:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(515) = CByte(dataString.Substring(AddrStart, DataLen))

        AddrStart = GetDataPosition(dataString, "3d:", 0)
        DataLen = GetDataLength(dataString, AddrStart)
        dataArray(516) = CByte(dataString.Substring(AddrStart, DataLen))

        ' 59.
        For i = 0 To 4
            ' Tags "3e:", "3f:" and "40:" are five-entry hundredths blocks at 517, 522 and 527.
            AddrStart = GetDataPosition(dataString, "3e:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(517 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 60.
        For i = 0 To 4
            AddrStart = GetDataPosition(dataString, "3f:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(522 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 61.
        For i = 0 To 4
            AddrStart = GetDataPosition(dataString, "40:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(527 + i) = CDbl(dataString.Substring(AddrStart, DataLen)) / 100
        Next

        ' 62.
        For i = 0 To 5
            AddrStart = GetDataPosition(dataString, "41:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            ' Tags "41:" to "43:" are six-entry raw blocks, and the last one ends at index 549.
            dataArray(532 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 63.
        For i = 0 To 5
            AddrStart = GetDataPosition(dataString, "42:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(538 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' 64.
        For i = 0 To 5
            AddrStart = GetDataPosition(dataString, "43:", i)
            DataLen = GetDataLength(dataString, AddrStart)
            dataArray(544 + i) = CByte(dataString.Substring(AddrStart, DataLen))
        Next

        ' This is reached only after every field has converted. 550 is the highest written index,
        ' 549, plus one, and it must grow if a block is added past 549.
        dataArraySize = 550

    End Sub
#End Region

End Module
