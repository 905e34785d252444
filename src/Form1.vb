' The main window's commands. Each one asks for a file, does the file work and hands the rest to
' pdci11v_mod.
Partial Class Form1
    Private Const SettingsFiles As String = "Settings text (*.avr)|*.avr"
    Private Const ImageFiles As String = "EEPROM image (*.bin)|*.bin"

    Private Sub AskFile(ByVal dialog As FileDialog, ByVal filter As String, ByVal command As Action(Of String))
        dialog.Filter = filter
        If dialog.ShowDialog() = DialogResult.OK Then command(dialog.FileName)
        dialog.Dispose()
    End Sub

    Friend Sub OpenSettings(ByVal fileName As String)
        avrDataString = File.ReadAllText(fileName)
        ShowDataString()
    End Sub

    Friend Sub SaveSettings(ByVal fileName As String)
        CollectData()
        File.WriteAllText(fileName, avrDataString)
    End Sub

    ''' <summary>
    ''' Reads the raw bytes of the controller's EEPROM. Bytes 0 and 1 are the data version; the
    ''' dump that ConvertAvrEepDataToString reads starts at byte 2.
    ''' </summary>
    Friend Sub ReadImage(ByVal fileName As String)
        Dim image() As Byte = File.ReadAllBytes(fileName)

        avrEepDataString = BitConverter.ToString(image).Replace("-", "")
        AvrDataVer = image(0).ToString("00") & image(1).ToString("00")
        avrDataString = ConvertAvrEepDataToString(avrEepDataString.Substring(4))
        ShowDataString()
    End Sub

    Friend Sub WriteImage(ByVal fileName As String)
        CollectData()
        ConvertAvrStringToEepData(avrDataString)
        Using image As FileStream = File.Create(fileName)
            image.Write(dataArray, 0, dataArraySize)
        End Using
    End Sub
End Class
