Partial Module pdci11v_mod

    ''' <summary>
    ''' Builds a text listing from StringIn, one line per item numbered 00 to 43 in hex, each ending
    ''' with a label in angle brackets and CrLf. Offsets are character positions. Most fields are 2
    ''' characters and read with ConvertStrToDec; a few are 4 characters and read with
    ''' Convert16StrToDec. The last read ends at character 1096, so StringIn must be at least that
    ''' long. A shorter string makes Substring throw ArgumentOutOfRangeException and nothing is
    ''' returned. Nothing throws at the first Substring. Only the listed ranges are read; the
    ''' characters between them are skipped.
    ''' </summary>
    Public Function ConvertAvrEepDataToString(ByVal StringIn As String) As String
        ' Numeric results go into these String variables by implicit conversion, which needs
        ' Option Strict Off. That conversion also decides how each number is printed.
        Dim txt1, text2, text3, text4, text5, text6, text7, text8 As String
        ' text9 to text12 are filled only by the twelve-field rows 0a to 15. The eight-, six- and
        ' five-field rows leave them holding values from row 15, which does no harm only while
        ' those rows never print them.
        Dim text9, text10, text11, text12 As String
        ' RetString grows by one concatenation per row. .NET strings are immutable, so each &
        ' builds a new string and copies everything built so far; the fixed layout keeps this to
        ' 68 rows, 00 to 43 in hex.
        Dim RetString As String

        ' Item 00 carries no value and no label.
        RetString = "00: " & vbCrLf
        ' Items 01 to 04 come from module values, not from StringIn, so they must be set before
        ' this call or they will not match the dump being listed.
        RetString = RetString & "01: " & AvrDeviceVerTxt & " <device ver>" & vbCrLf

        ' If one of these module values is a String left as Nothing, & treats it as empty. The row
        ' still appears, with nothing between the item number and the label.
        RetString = RetString & "02: " & AvrBootVer & " <boot ver>" & vbCrLf
        ' Items 02 to 04 print the module value as & converts it, with no scaling or padding, so
        ' their format depends entirely on what the value holds at call time.
        RetString = RetString & "03: " & AvrSoftwareVer & " <software ver>" & vbCrLf
        RetString = RetString & "04: " & AvrDataVer & " <data ver>" & vbCrLf

        ' Read from characters 0 to 3 and divided by 10, so a field value of 125 prints as 12.5.
        ' The division can give a fraction, and its decimal separator follows the current culture,
        ' so the same data can print as 12,5 on another machine.
        txt1 = Convert16StrToDec(StringIn.Substring(0, 4)) / 10
        ' The / operator gives a Double even when the result is whole, and its default text drops
        ' a trailing .0. A field value of 120 prints as 12 while 125 prints as 12.5, so the widths
        ' of these entries vary.
        RetString = RetString & "05: " & txt1 & " <static angle>" & vbCrLf

        ' Scaled by 100, so a field value of 120 prints as 12000.
        txt1 = ConvertStrToDec(StringIn.Substring(4, 2)) * 100
        ' Rows 05 to 09 read consecutive fields covering characters 0 to 11: 4 characters for 05,
        ' then 2 each at 4, 6, 8 and 10. Every offset is a literal, so widening one field means
        ' editing each later offset by hand.
        RetString = RetString & "06: " & txt1 & " <rev limit>" & vbCrLf

        ' Scaled by 10, so a field value of 45 prints as 450.
        txt1 = ConvertStrToDec(StringIn.Substring(6, 2)) * 10
        RetString = RetString & "07: " & txt1 & " <delay comp>" & vbCrLf

        ' Items 08 and 09 print the converted field unscaled, so a field value of 12 prints as 12.
        txt1 = ConvertStrToDec(StringIn.Substring(8, 2))
        ' No read in this function is guarded by a Try. If any Substring or conversion throws, the
        ' exception leaves the function and the rows built so far are lost with RetString.
        RetString = RetString & "08: " & txt1 & " <pulse per rev>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(10, 2))
        RetString = RetString & "09: " & txt1 & " <ign setting nr>" & vbCrLf

        ' lees rest.
        txt1 = Convert16StrToDec(StringIn.Substring(60, 4)) / 10
        ' Within a 12-field table, field k (counting from 0) starts at the table start plus 4
        ' times k. Here field 11 starts at 60 + 44 = 104, and the table ends at 107.
        text2 = Convert16StrToDec(StringIn.Substring(64, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(68, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(72, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(76, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(80, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(84, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(88, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(92, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(96, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(100, 4)) / 10
        ' The twelve variables are shared across all rows. Each must be reassigned before its row
        ' is concatenated, or the row repeats a value from an earlier row in that column without
        ' any error.
        text12 = Convert16StrToDec(StringIn.Substring(104, 4)) / 10
        ' Items 0a to 0f are each twelve 4-character fields, 48 characters per table, shown in
        ' tenths like item 05. This table covers characters 60 to 107; characters 12 to 59 are not
        ' read.
        RetString = RetString & "0a: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #1 TPS 0-33%>" & vbCrLf

        ' Table 0b follows 0a directly: 60 + 48 = 108, and its last field starts at 108 + 44 =
        ' 152.
        txt1 = Convert16StrToDec(StringIn.Substring(108, 4)) / 10
        text2 = Convert16StrToDec(StringIn.Substring(112, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(116, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(120, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(124, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(128, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(132, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(136, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(140, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(144, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(148, 4)) / 10
        text12 = Convert16StrToDec(StringIn.Substring(152, 4)) / 10
        ' Rows 0a to 0f share one format and differ only in start offset and label. A change to
        ' the scaling has to be made in all 72 reads to keep the six tables consistent.
        RetString = RetString & "0b: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #2 TPS 0-33%>" & vbCrLf

        ' Table 0c starts at 204, so the 48 characters from 156 to 203 between 0b and 0c are
        ' skipped.
        txt1 = Convert16StrToDec(StringIn.Substring(204, 4)) / 10
        ' Angle tables come in pairs 48 characters apart (60 and 108, 204 and 252, 348 and 396).
        ' Each pair starts 144 characters after the previous one, which leaves one 48-character
        ' gap after each pair.
        text2 = Convert16StrToDec(StringIn.Substring(208, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(212, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(216, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(220, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(224, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(228, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(232, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(236, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(240, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(244, 4)) / 10
        text12 = Convert16StrToDec(StringIn.Substring(248, 4)) / 10
        RetString = RetString & "0c: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #1 TPS 66%>" & vbCrLf


        ' 0d starts at 204 + 48 = 252, and its last field at 252 + 44 = 296. It ends at 299, just
        ' before the skipped block.
        txt1 = Convert16StrToDec(StringIn.Substring(252, 4)) / 10
        text2 = Convert16StrToDec(StringIn.Substring(256, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(260, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(264, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(268, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(272, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(276, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(280, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(284, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(288, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(292, 4)) / 10
        text12 = Convert16StrToDec(StringIn.Substring(296, 4)) / 10
        RetString = RetString & "0d: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #2 TPS 66%>" & vbCrLf


        ' Table 0e starts at 348, so characters 300 to 347 are skipped.
        txt1 = Convert16StrToDec(StringIn.Substring(348, 4)) / 10
        ' 204 + 144 = 348, keeping the same 144-character step between pairs as from 0a to 0c.
        text2 = Convert16StrToDec(StringIn.Substring(352, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(356, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(360, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(364, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(368, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(372, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(376, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(380, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(384, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(388, 4)) / 10
        text12 = Convert16StrToDec(StringIn.Substring(392, 4)) / 10
        RetString = RetString & "0e: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #1 TPS 100%>" & vbCrLf


        ' 0f starts at 348 + 48 = 396, and its last field starts at 440, so the angle section ends
        ' at character 443.
        txt1 = Convert16StrToDec(StringIn.Substring(396, 4)) / 10
        text2 = Convert16StrToDec(StringIn.Substring(400, 4)) / 10
        text3 = Convert16StrToDec(StringIn.Substring(404, 4)) / 10
        text4 = Convert16StrToDec(StringIn.Substring(408, 4)) / 10
        text5 = Convert16StrToDec(StringIn.Substring(412, 4)) / 10
        text6 = Convert16StrToDec(StringIn.Substring(416, 4)) / 10
        text7 = Convert16StrToDec(StringIn.Substring(420, 4)) / 10
        text8 = Convert16StrToDec(StringIn.Substring(424, 4)) / 10
        text9 = Convert16StrToDec(StringIn.Substring(428, 4)) / 10
        text10 = Convert16StrToDec(StringIn.Substring(432, 4)) / 10
        text11 = Convert16StrToDec(StringIn.Substring(436, 4)) / 10
        text12 = Convert16StrToDec(StringIn.Substring(440, 4)) / 10
        ' After this row every field is 2 characters wide except items 18, 19, 2b and 2c, which
        ' read 4 characters.
        RetString = RetString & "0f: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " " & text9 & " " & text10 & " " & text11 & " " & text12 & " <ign angle #2 TPS 100%>" & vbCrLf


        ' Rev tables are twelve 2-character fields, 24 characters each, starting at 468.
        ' Characters 444 to 467 after table 0f are not read.
        txt1 = ConvertStrToDec(StringIn.Substring(468, 2))
        ' Rev tables keep the angle-table pattern at half width: field k starts at the table start
        ' plus 2 times k. This one runs from 468 to 491, and the table starts go in pairs at 468
        ' and 492, 540 and 564, 612 and 636.
        text2 = ConvertStrToDec(StringIn.Substring(470, 2))
        text3 = ConvertStrToDec(StringIn.Substring(472, 2))
        text4 = ConvertStrToDec(StringIn.Substring(474, 2))
        text5 = ConvertStrToDec(StringIn.Substring(476, 2))
        text6 = ConvertStrToDec(StringIn.Substring(478, 2))
        text7 = ConvertStrToDec(StringIn.Substring(480, 2))
        text8 = ConvertStrToDec(StringIn.Substring(482, 2))
        text9 = ConvertStrToDec(StringIn.Substring(484, 2))
        text10 = ConvertStrToDec(StringIn.Substring(486, 2))
        text11 = ConvertStrToDec(StringIn.Substring(488, 2))
        text12 = ConvertStrToDec(StringIn.Substring(490, 2))
        ' The "00" is appended as text rather than multiplied in. A field value of 85 prints as
        ' 8500, but 0 prints as 000 where a multiply would give 0. Every suffixed row behaves this
        ' way, so keep them alike.
        RetString = RetString & "10: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #1 TPS 0-33%>" & vbCrLf

        ' Table 11 follows 10 directly at 468 + 24 = 492, and its last field starts at 514.
        txt1 = ConvertStrToDec(StringIn.Substring(492, 2))
        text2 = ConvertStrToDec(StringIn.Substring(494, 2))
        text3 = ConvertStrToDec(StringIn.Substring(496, 2))
        text4 = ConvertStrToDec(StringIn.Substring(498, 2))
        text5 = ConvertStrToDec(StringIn.Substring(500, 2))
        text6 = ConvertStrToDec(StringIn.Substring(502, 2))
        text7 = ConvertStrToDec(StringIn.Substring(504, 2))
        text8 = ConvertStrToDec(StringIn.Substring(506, 2))
        text9 = ConvertStrToDec(StringIn.Substring(508, 2))
        text10 = ConvertStrToDec(StringIn.Substring(510, 2))
        text11 = ConvertStrToDec(StringIn.Substring(512, 2))
        text12 = ConvertStrToDec(StringIn.Substring(514, 2))
        ' The suffix is added as text with no numeric check, so the printed digits are always the
        ' converted value followed by 00; a field value of 7 prints as 700.
        RetString = RetString & "11: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #2 TPS 0-33%>" & vbCrLf

        ' Starts at 540, skipping characters 516 to 539.
        txt1 = ConvertStrToDec(StringIn.Substring(540, 2))
        ' Each pair of rev tables starts 72 characters after the previous pair (468, 540, 612), so
        ' one 24-character gap follows each pair.
        text2 = ConvertStrToDec(StringIn.Substring(542, 2))
        text3 = ConvertStrToDec(StringIn.Substring(544, 2))
        text4 = ConvertStrToDec(StringIn.Substring(546, 2))
        text5 = ConvertStrToDec(StringIn.Substring(548, 2))
        text6 = ConvertStrToDec(StringIn.Substring(550, 2))
        text7 = ConvertStrToDec(StringIn.Substring(552, 2))
        text8 = ConvertStrToDec(StringIn.Substring(554, 2))
        text9 = ConvertStrToDec(StringIn.Substring(556, 2))
        text10 = ConvertStrToDec(StringIn.Substring(558, 2))
        text11 = ConvertStrToDec(StringIn.Substring(560, 2))
        text12 = ConvertStrToDec(StringIn.Substring(562, 2))
        RetString = RetString & "12: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #1 TPS 66%>" & vbCrLf

        ' Table 13 follows 12 directly at 540 + 24 = 564.
        txt1 = ConvertStrToDec(StringIn.Substring(564, 2))
        text2 = ConvertStrToDec(StringIn.Substring(566, 2))
        text3 = ConvertStrToDec(StringIn.Substring(568, 2))
        text4 = ConvertStrToDec(StringIn.Substring(570, 2))
        text5 = ConvertStrToDec(StringIn.Substring(572, 2))
        text6 = ConvertStrToDec(StringIn.Substring(574, 2))
        text7 = ConvertStrToDec(StringIn.Substring(576, 2))
        text8 = ConvertStrToDec(StringIn.Substring(578, 2))
        text9 = ConvertStrToDec(StringIn.Substring(580, 2))
        text10 = ConvertStrToDec(StringIn.Substring(582, 2))
        text11 = ConvertStrToDec(StringIn.Substring(584, 2))
        text12 = ConvertStrToDec(StringIn.Substring(586, 2))
        RetString = RetString & "13: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #2 TPS 66%>" & vbCrLf

        ' Starts at 612, skipping characters 588 to 611.
        txt1 = ConvertStrToDec(StringIn.Substring(612, 2))
        ' 540 + 72 = 612, keeping the same step between pairs as from 10 to 12.
        text2 = ConvertStrToDec(StringIn.Substring(614, 2))
        text3 = ConvertStrToDec(StringIn.Substring(616, 2))
        text4 = ConvertStrToDec(StringIn.Substring(618, 2))
        text5 = ConvertStrToDec(StringIn.Substring(620, 2))
        text6 = ConvertStrToDec(StringIn.Substring(622, 2))
        text7 = ConvertStrToDec(StringIn.Substring(624, 2))
        text8 = ConvertStrToDec(StringIn.Substring(626, 2))
        text9 = ConvertStrToDec(StringIn.Substring(628, 2))
        text10 = ConvertStrToDec(StringIn.Substring(630, 2))
        text11 = ConvertStrToDec(StringIn.Substring(632, 2))
        text12 = ConvertStrToDec(StringIn.Substring(634, 2))
        RetString = RetString & "14: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #1 TPS 100%>" & vbCrLf


        ' Table 15 starts at 612 + 24 = 636, and its last field at 658, so the rev section ends at
        ' character 659.
        txt1 = ConvertStrToDec(StringIn.Substring(636, 2))
        text2 = ConvertStrToDec(StringIn.Substring(638, 2))
        text3 = ConvertStrToDec(StringIn.Substring(640, 2))
        text4 = ConvertStrToDec(StringIn.Substring(642, 2))
        text5 = ConvertStrToDec(StringIn.Substring(644, 2))
        text6 = ConvertStrToDec(StringIn.Substring(646, 2))
        text7 = ConvertStrToDec(StringIn.Substring(648, 2))
        text8 = ConvertStrToDec(StringIn.Substring(650, 2))
        text9 = ConvertStrToDec(StringIn.Substring(652, 2))
        text10 = ConvertStrToDec(StringIn.Substring(654, 2))
        text11 = ConvertStrToDec(StringIn.Substring(656, 2))
        text12 = ConvertStrToDec(StringIn.Substring(658, 2))
        RetString = RetString & "15: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 " & text9 & "00 " & text10 & "00 " & text11 & "00 " & text12 & "00 <ign rev #2 TPS 100%>" & vbCrLf


        ' Two fields at 662 and 664; characters 660 and 661 are skipped.
        txt1 = ConvertStrToDec(StringIn.Substring(662, 2))
        text2 = ConvertStrToDec(StringIn.Substring(664, 2))
        ' Row 16 prints its two raw values on one line with no suffix.
        RetString = RetString & "16: " & txt1 & " " & text2 & " <nr ign points>" & vbCrLf

        ' Item 17 is the single 2-character field right after row 16, at 666 and 667.
        txt1 = ConvertStrToDec(StringIn.Substring(666, 2))
        RetString = RetString & "17: " & txt1 & " <enable TPS>" & vbCrLf

        ' Printed unscaled as the raw 4-character value, like items 19, 2b and 2c.
        txt1 = Convert16StrToDec(StringIn.Substring(668, 4))
        RetString = RetString & "18: " & txt1 & " <TPS close>" & vbCrLf

        ' Item 19 follows 18 directly and reads characters 672 to 675. It is the last 4-character
        ' read before 2b.
        txt1 = Convert16StrToDec(StringIn.Substring(672, 4))
        RetString = RetString & "19: " & txt1 & " <TPS open>" & vbCrLf

        ' The duty tables start at 676, right after item 19, with no gap. Each of the six tables
        ' 1a to 1f is 16 characters, so together they run through 676 + 6 × 16 − 1 = 771.
        txt1 = ConvertStrToDec(StringIn.Substring(676, 2))
        text2 = ConvertStrToDec(StringIn.Substring(678, 2))
        text3 = ConvertStrToDec(StringIn.Substring(680, 2))
        text4 = ConvertStrToDec(StringIn.Substring(682, 2))
        text5 = ConvertStrToDec(StringIn.Substring(684, 2))
        text6 = ConvertStrToDec(StringIn.Substring(686, 2))
        text7 = ConvertStrToDec(StringIn.Substring(688, 2))
        text8 = ConvertStrToDec(StringIn.Substring(690, 2))
        ' Eight 2-character fields, 16 characters per table. The rev tables 1a to 1c use the text
        ' "00" suffix, with the same zero case as the ign rev rows.
        RetString = RetString & "1a: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <duty sol rev TPS 0-33%>" & vbCrLf

        ' 1b starts at 676 + 16 = 692.
        txt1 = ConvertStrToDec(StringIn.Substring(692, 2))
        text2 = ConvertStrToDec(StringIn.Substring(694, 2))
        text3 = ConvertStrToDec(StringIn.Substring(696, 2))
        text4 = ConvertStrToDec(StringIn.Substring(698, 2))
        text5 = ConvertStrToDec(StringIn.Substring(700, 2))
        text6 = ConvertStrToDec(StringIn.Substring(702, 2))
        text7 = ConvertStrToDec(StringIn.Substring(704, 2))
        text8 = ConvertStrToDec(StringIn.Substring(706, 2))
        RetString = RetString & "1b: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <duty sol rev TPS 34-66%>" & vbCrLf

        ' 1c starts at 692 + 16 = 708 and ends at 723.
        txt1 = ConvertStrToDec(StringIn.Substring(708, 2))
        text2 = ConvertStrToDec(StringIn.Substring(710, 2))
        text3 = ConvertStrToDec(StringIn.Substring(712, 2))
        text4 = ConvertStrToDec(StringIn.Substring(714, 2))
        text5 = ConvertStrToDec(StringIn.Substring(716, 2))
        text6 = ConvertStrToDec(StringIn.Substring(718, 2))
        text7 = ConvertStrToDec(StringIn.Substring(720, 2))
        text8 = ConvertStrToDec(StringIn.Substring(722, 2))
        RetString = RetString & "1c: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <duty sol rev TPS 67-100%>" & vbCrLf

        ' 1d continues at 724 without a gap, so the power tables sit directly after the rev
        ' tables.
        txt1 = ConvertStrToDec(StringIn.Substring(724, 2))
        text2 = ConvertStrToDec(StringIn.Substring(726, 2))
        text3 = ConvertStrToDec(StringIn.Substring(728, 2))
        text4 = ConvertStrToDec(StringIn.Substring(730, 2))
        text5 = ConvertStrToDec(StringIn.Substring(732, 2))
        text6 = ConvertStrToDec(StringIn.Substring(734, 2))
        text7 = ConvertStrToDec(StringIn.Substring(736, 2))
        text8 = ConvertStrToDec(StringIn.Substring(738, 2))
        ' The power tables 1d to 1f print raw values with no suffix, unlike 1a to 1c.
        RetString = RetString & "1d: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <duty sol power TPS 0-33%>" & vbCrLf

        ' 1e starts at 724 + 16 = 740.
        txt1 = ConvertStrToDec(StringIn.Substring(740, 2))
        text2 = ConvertStrToDec(StringIn.Substring(742, 2))
        text3 = ConvertStrToDec(StringIn.Substring(744, 2))
        text4 = ConvertStrToDec(StringIn.Substring(746, 2))
        text5 = ConvertStrToDec(StringIn.Substring(748, 2))
        text6 = ConvertStrToDec(StringIn.Substring(750, 2))
        text7 = ConvertStrToDec(StringIn.Substring(752, 2))
        text8 = ConvertStrToDec(StringIn.Substring(754, 2))
        RetString = RetString & "1e: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <duty sol power TPS 34-66%>" & vbCrLf

        ' 1f starts at 756, and its last field at 770. Item 20 follows at 772.
        txt1 = ConvertStrToDec(StringIn.Substring(756, 2))
        text2 = ConvertStrToDec(StringIn.Substring(758, 2))
        text3 = ConvertStrToDec(StringIn.Substring(760, 2))
        text4 = ConvertStrToDec(StringIn.Substring(762, 2))
        text5 = ConvertStrToDec(StringIn.Substring(764, 2))
        text6 = ConvertStrToDec(StringIn.Substring(766, 2))
        text7 = ConvertStrToDec(StringIn.Substring(768, 2))
        text8 = ConvertStrToDec(StringIn.Substring(770, 2))
        RetString = RetString & "1f: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <duty sol power TPS 67-100%>" & vbCrLf


        ' Scaled by multiplying, so 0 prints as 0, not 000 as in the suffixed rows.
        txt1 = ConvertStrToDec(StringIn.Substring(772, 2)) * 100
        RetString = RetString & "20: " & txt1 & " <shift light>" & vbCrLf

        ' Items 21 to 24 are consecutive raw fields at 774, 776, 778 and 780.
        txt1 = ConvertStrToDec(StringIn.Substring(774, 2))
        RetString = RetString & "21: " & txt1 & " <kill time>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(776, 2))
        RetString = RetString & "22: " & txt1 & " <smart shift>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(778, 2))
        RetString = RetString & "23: " & txt1 & " <TCT mode>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(780, 2))
        RetString = RetString & "24: " & txt1 & " <ign sw>" & vbCrLf

        ' Signed field in tenths, so a signed value of -5 prints as -0.5, with the culture's
        ' decimal separator.
        txt1 = ConvertStrToSignedDec(StringIn.Substring(782, 2)) / 10
        ' The division comes after the signed conversion, so the sign is kept: a signed value of
        ' -50 prints as -5, and 7 prints as 0.7.
        RetString = RetString & "25: " & txt1 & " <advance>" & vbCrLf

        ' Only the first two fields are scaled by 100; the last two print raw. Item 27 uses the
        ' same layout at 792 to 799.
        txt1 = ConvertStrToDec(StringIn.Substring(784, 2)) * 100
        text2 = ConvertStrToDec(StringIn.Substring(786, 2)) * 100
        text3 = ConvertStrToDec(StringIn.Substring(788, 2))
        text4 = ConvertStrToDec(StringIn.Substring(790, 2))
        ' Because the first two columns are multiplied, a zero there prints as 0, while the raw
        ' third and fourth columns print the field value unchanged.
        RetString = RetString & "26: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " <power jet 1>" & vbCrLf

        ' Item 27 starts at 784 + 8 = 792, with the same four-field layout as 26.
        txt1 = ConvertStrToDec(StringIn.Substring(792, 2)) * 100
        text2 = ConvertStrToDec(StringIn.Substring(794, 2)) * 100
        text3 = ConvertStrToDec(StringIn.Substring(796, 2))
        text4 = ConvertStrToDec(StringIn.Substring(798, 2))
        RetString = RetString & "27: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " <power jet 2>" & vbCrLf

        ' Items 28, 29 and 2a are consecutive raw fields at 800, 802 and 804.
        txt1 = ConvertStrToDec(StringIn.Substring(800, 2))
        RetString = RetString & "28: " & txt1 & " <solenoid output type>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(802, 2))
        RetString = RetString & "29: " & txt1 & " <stop sw mode>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(804, 2))
        RetString = RetString & "2a: " & txt1 & " <pv setting nr>" & vbCrLf

        ' 2b and 2c are the second pair of 4-character reads, at 806 and 810. Item 2d resumes
        ' 2-character fields at 814.
        txt1 = Convert16StrToDec(StringIn.Substring(806, 4))
        RetString = RetString & "2b: " & txt1 & " <pv close>" & vbCrLf

        txt1 = Convert16StrToDec(StringIn.Substring(810, 4))
        RetString = RetString & "2c: " & txt1 & " <pv open>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(814, 2))
        RetString = RetString & "2d: " & txt1 & " <pv deviation>" & vbCrLf

        ' 2e at 816 is the last field before the two skipped characters.
        txt1 = ConvertStrToDec(StringIn.Substring(816, 2))
        RetString = RetString & "2e: " & txt1 & " <pv test>" & vbCrLf

        ' Five fields from 820; characters 818 and 819 are skipped.
        txt1 = ConvertStrToDec(StringIn.Substring(820, 2))
        text2 = ConvertStrToDec(StringIn.Substring(822, 2))
        text3 = ConvertStrToDec(StringIn.Substring(824, 2))
        text4 = ConvertStrToDec(StringIn.Substring(826, 2))
        text5 = ConvertStrToDec(StringIn.Substring(828, 2))
        ' Row 2f ends at 820 + 5 × 2 − 1 = 829.
        RetString = RetString & "2f: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " <nr pv points>" & vbCrLf

        ' PV angle tables are eight raw 2-character fields starting at 846; characters 830 to 845
        ' are skipped.
        txt1 = ConvertStrToDec(StringIn.Substring(846, 2))
        ' Each of the five PV angle tables is 16 characters, so rows 30 to 34 start at 846, 862,
        ' 878, 894 and 910, and end at 925.
        text2 = ConvertStrToDec(StringIn.Substring(848, 2))
        text3 = ConvertStrToDec(StringIn.Substring(850, 2))
        text4 = ConvertStrToDec(StringIn.Substring(852, 2))
        text5 = ConvertStrToDec(StringIn.Substring(854, 2))
        text6 = ConvertStrToDec(StringIn.Substring(856, 2))
        text7 = ConvertStrToDec(StringIn.Substring(858, 2))
        text8 = ConvertStrToDec(StringIn.Substring(860, 2))
        RetString = RetString & "30: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <pv angle #1>" & vbCrLf

        ' 31 starts at 846 + 16 = 862.
        txt1 = ConvertStrToDec(StringIn.Substring(862, 2))
        text2 = ConvertStrToDec(StringIn.Substring(864, 2))
        text3 = ConvertStrToDec(StringIn.Substring(866, 2))
        text4 = ConvertStrToDec(StringIn.Substring(868, 2))
        text5 = ConvertStrToDec(StringIn.Substring(870, 2))
        text6 = ConvertStrToDec(StringIn.Substring(872, 2))
        text7 = ConvertStrToDec(StringIn.Substring(874, 2))
        text8 = ConvertStrToDec(StringIn.Substring(876, 2))
        RetString = RetString & "31: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <pv angle #2>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(878, 2))
        text2 = ConvertStrToDec(StringIn.Substring(880, 2))
        text3 = ConvertStrToDec(StringIn.Substring(882, 2))
        text4 = ConvertStrToDec(StringIn.Substring(884, 2))
        text5 = ConvertStrToDec(StringIn.Substring(886, 2))
        text6 = ConvertStrToDec(StringIn.Substring(888, 2))
        text7 = ConvertStrToDec(StringIn.Substring(890, 2))
        text8 = ConvertStrToDec(StringIn.Substring(892, 2))
        RetString = RetString & "32: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <pv angle #3>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(894, 2))
        text2 = ConvertStrToDec(StringIn.Substring(896, 2))
        text3 = ConvertStrToDec(StringIn.Substring(898, 2))
        text4 = ConvertStrToDec(StringIn.Substring(900, 2))
        text5 = ConvertStrToDec(StringIn.Substring(902, 2))
        text6 = ConvertStrToDec(StringIn.Substring(904, 2))
        text7 = ConvertStrToDec(StringIn.Substring(906, 2))
        text8 = ConvertStrToDec(StringIn.Substring(908, 2))
        RetString = RetString & "33: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <pv angle #4>" & vbCrLf

        ' 34 starts at 910, and its last field at 924.
        txt1 = ConvertStrToDec(StringIn.Substring(910, 2))
        text2 = ConvertStrToDec(StringIn.Substring(912, 2))
        text3 = ConvertStrToDec(StringIn.Substring(914, 2))
        text4 = ConvertStrToDec(StringIn.Substring(916, 2))
        text5 = ConvertStrToDec(StringIn.Substring(918, 2))
        text6 = ConvertStrToDec(StringIn.Substring(920, 2))
        text7 = ConvertStrToDec(StringIn.Substring(922, 2))
        text8 = ConvertStrToDec(StringIn.Substring(924, 2))
        RetString = RetString & "34: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " " & text7 & " " & text8 & " <pv angle #5>" & vbCrLf


        ' PV rev tables start at 942, skipping characters 926 to 941, and use the text "00" suffix
        ' with its zero case.
        txt1 = ConvertStrToDec(StringIn.Substring(942, 2))
        ' The PV rev tables are also 16 characters each, at 942, 958, 974, 990 and 1006, ending at
        ' 1021.
        text2 = ConvertStrToDec(StringIn.Substring(944, 2))
        text3 = ConvertStrToDec(StringIn.Substring(946, 2))
        text4 = ConvertStrToDec(StringIn.Substring(948, 2))
        text5 = ConvertStrToDec(StringIn.Substring(950, 2))
        text6 = ConvertStrToDec(StringIn.Substring(952, 2))
        text7 = ConvertStrToDec(StringIn.Substring(954, 2))
        text8 = ConvertStrToDec(StringIn.Substring(956, 2))
        RetString = RetString & "35: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <pv rev #1>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(958, 2))
        text2 = ConvertStrToDec(StringIn.Substring(960, 2))
        text3 = ConvertStrToDec(StringIn.Substring(962, 2))
        text4 = ConvertStrToDec(StringIn.Substring(964, 2))
        text5 = ConvertStrToDec(StringIn.Substring(966, 2))
        text6 = ConvertStrToDec(StringIn.Substring(968, 2))
        text7 = ConvertStrToDec(StringIn.Substring(970, 2))
        text8 = ConvertStrToDec(StringIn.Substring(972, 2))
        RetString = RetString & "36: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <pv rev #2>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(974, 2))
        text2 = ConvertStrToDec(StringIn.Substring(976, 2))
        text3 = ConvertStrToDec(StringIn.Substring(978, 2))
        text4 = ConvertStrToDec(StringIn.Substring(980, 2))
        text5 = ConvertStrToDec(StringIn.Substring(982, 2))
        text6 = ConvertStrToDec(StringIn.Substring(984, 2))
        text7 = ConvertStrToDec(StringIn.Substring(986, 2))
        text8 = ConvertStrToDec(StringIn.Substring(988, 2))
        RetString = RetString & "37: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <pv rev #3>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(990, 2))
        text2 = ConvertStrToDec(StringIn.Substring(992, 2))
        text3 = ConvertStrToDec(StringIn.Substring(994, 2))
        text4 = ConvertStrToDec(StringIn.Substring(996, 2))
        text5 = ConvertStrToDec(StringIn.Substring(998, 2))
        text6 = ConvertStrToDec(StringIn.Substring(1000, 2))
        text7 = ConvertStrToDec(StringIn.Substring(1002, 2))
        text8 = ConvertStrToDec(StringIn.Substring(1004, 2))
        RetString = RetString & "38: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <pv rev #4>" & vbCrLf

        ' 39 starts at 990 + 16 = 1006, and its last field at 1020.
        txt1 = ConvertStrToDec(StringIn.Substring(1006, 2))
        text2 = ConvertStrToDec(StringIn.Substring(1008, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1010, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1012, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1014, 2))
        text6 = ConvertStrToDec(StringIn.Substring(1016, 2))
        text7 = ConvertStrToDec(StringIn.Substring(1018, 2))
        text8 = ConvertStrToDec(StringIn.Substring(1020, 2))
        RetString = RetString & "39: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00 " & text6 & "00 " & text7 & "00 " & text8 & "00 <pv rev #5>" & vbCrLf

        ' 3a sits directly after table 39, at 1022.
        txt1 = ConvertStrToDec(StringIn.Substring(1022, 2))
        RetString = RetString & "3a: " & txt1 & " <pv sw>" & vbCrLf

        ' Items 3b to 3d are signed bytes, so &HFB prints as -5.
        txt1 = ConvertStrToSignedDec(StringIn.Substring(1024, 2))
        RetString = RetString & "3b: " & txt1 & " <power jet 1 mode>" & vbCrLf

        ' 3c and 3d follow at 1026 and 1028. Like 3b, they are printed without scaling.
        txt1 = ConvertStrToSignedDec(StringIn.Substring(1026, 2))
        RetString = RetString & "3c: " & txt1 & " <power jet 1 tps 1>" & vbCrLf

        txt1 = ConvertStrToSignedDec(StringIn.Substring(1028, 2))
        RetString = RetString & "3d: " & txt1 & " <power jet 1 tps 2>" & vbCrLf

        ' Five fields with the text "00" suffix. Items 3e to 40 put two spaces before the label,
        ' unlike the other rows.
        txt1 = ConvertStrToDec(StringIn.Substring(1030, 2))
        ' Rows 3e to 40 are 10 characters each, at 1030, 1040 and 1050. Row 40 ends at 1059, and
        ' item 41 follows at 1060.
        text2 = ConvertStrToDec(StringIn.Substring(1032, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1034, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1036, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1038, 2))
        ' The double space comes from the literal "00  <". Splitting this row on single spaces
        ' therefore gives an empty token just before the label.
        RetString = RetString & "3e: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00  <pj 1 rev range 1>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(1040, 2))
        text2 = ConvertStrToDec(StringIn.Substring(1042, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1044, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1046, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1048, 2))
        RetString = RetString & "3f: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00  <pj 1 rev range 2>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(1050, 2))
        text2 = ConvertStrToDec(StringIn.Substring(1052, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1054, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1056, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1058, 2))
        RetString = RetString & "40: " & txt1 & "00 " & text2 & "00 " & text3 & "00 " & text4 & "00 " & text5 & "00  <pj 1 rev range 3>" & vbCrLf

        ' Items 41 to 43 are each six raw 2-character fields, 12 characters. Item 43 ends at
        ' character 1096, which sets the minimum input length.
        txt1 = ConvertStrToDec(StringIn.Substring(1060, 2))
        ' Rows 41, 42 and 43 start at 1060, 1072 and 1084, so each is 1060 + 12 × n for n from 0
        ' to 2.
        text2 = ConvertStrToDec(StringIn.Substring(1062, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1064, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1066, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1068, 2))
        text6 = ConvertStrToDec(StringIn.Substring(1070, 2))
        RetString = RetString & "41: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " <pj 1 on/off range 1>" & vbCrLf

        txt1 = ConvertStrToDec(StringIn.Substring(1072, 2))
        text2 = ConvertStrToDec(StringIn.Substring(1074, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1076, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1078, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1080, 2))
        text6 = ConvertStrToDec(StringIn.Substring(1082, 2))
        RetString = RetString & "42: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " <pj 1 on/off range 2>" & vbCrLf

        ' Row 43 starts at 1084, and its last field at 1094. This is the highest offset read in
        ' the function.
        txt1 = ConvertStrToDec(StringIn.Substring(1084, 2))
        text2 = ConvertStrToDec(StringIn.Substring(1086, 2))
        text3 = ConvertStrToDec(StringIn.Substring(1088, 2))
        text4 = ConvertStrToDec(StringIn.Substring(1090, 2))
        text5 = ConvertStrToDec(StringIn.Substring(1092, 2))
        text6 = ConvertStrToDec(StringIn.Substring(1094, 2))
        RetString = RetString & "43: " & txt1 & " " & text2 & " " & text3 & " " & text4 & " " & text5 & " " & text6 & " <pj 1 on/off range 3>" & vbCrLf

        ' The result always ends with CrLf after item 43, so splitting it on CrLf gives an empty
        ' last element.
        Return RetString

    End Function

End Module
