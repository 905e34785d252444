' The module's jobs, run as the program runs them: through pdci11v_mod and the default Form1.
Public Class ModuleTests
    ' 68 records, 00 to 43, as CollectData writes them, with a different value in every field.
    Private ReadOnly sample As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "settings.avr")
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test reads the sample file afresh.
    ''' </summary>
    Private ReadOnly settings As String = File.ReadAllText(sample)

    ' The default instance that the module reads and writes: My.Forms keeps one for each thread.
    Private ReadOnly Property form As Global.DalveLin.Form1
        Get
            Return Global.DalveLin.My.MyProject.Forms.Form1
        End Get
    End Property

    Private Function Lines(ByVal text As String) As String()
        ' Splits only on CRLF and keeps empty entries, so the lines of both texts stay aligned for
        ' comparison.
        Return text.Split({vbCrLf}, StringSplitOptions.None)
    End Function

    <Fact>
    Public Sub ScreenShowsAndCollectsEveryRecord()
        avrDataString = settings
        ShowDataString()
        CollectData()

        Assert.Equal(0, dataError)
        ' The first five lines are left out of the comparison; every line from the sixth on must
        ' come back unchanged after the screen round trip.
        Assert.Equal(Lines(settings).Skip(5), Lines(avrDataString).Skip(5))
    End Sub

    <Fact>
    Public Sub ImageTurnsIntoTextAndBack()
        ' A non-zero byte planted at 424 shows that the conversion writes the zero there instead
        ' of leaving the old value.
        dataArray(424) = &HFF
        ConvertAvrStringToEepData(settings)
        Assert.Equal(550UI, dataArraySize)
        Assert.Equal({5, 12, &H7D, 0, 120}, dataArray.Take(5).Select(Function(b) CInt(b)))
        Assert.Equal(&HFB, CInt(dataArray(393)))
        ' Blocks 45 and 46: seven bytes of 100 at 417-423, then a zero at 424.
        Assert.Equal({100, 100, 100, 100, 100, 100, 100, 0}, dataArray.Skip(417).Take(8).Select(Function(b) CInt(b)))
        Dim image As Byte() = dataArray.Take(550).ToArray()

        AvrDataVer = "0512"
        ' The bytes from index 2 on, 548 of them, become 1096 hex characters.
        Dim dump As String = String.Concat(image.Skip(2).Select(Function(b) b.ToString("X2")))
        ConvertAvrStringToEepData(ConvertAvrEepDataToString(dump))

        Assert.Equal(image, dataArray.Take(550))
    End Sub

    <Fact>
    Public Sub MissingRecordOrValueSetsDataError()
        ' Three faults are tried: a record removed, its tag hidden inside another label, and a
        ' value dropped from a line.
        Dim withoutRecord As String = settings.Replace("06: 12000 <rev limit>" & vbCrLf, "")
        Dim tagInLabel As String = withoutRecord.Replace("<delay comp>", "<delay comp 06: 12000>")
        Dim shortLine As String = settings.Replace(" 16.3 <ign angle #1", " <ign angle #1")

        For Each broken In {withoutRecord, tagInLabel, shortLine}
            dataError = 0
            ' Any exception is swallowed so that only the error flag decides the case.
            Record.Exception(Sub() ConvertAvrStringToEepData(broken))
            Assert.Equal(1, dataError)
        Next
    End Sub

    <Fact>
    Public Sub ShortDumpThrows()
        ' 1094 characters is one byte short of the 1096 that a 550-byte image gives once its first
        ' two bytes are left out.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() ConvertAvrEepDataToString(New String("0"c, 1094)))
    End Sub

    <Fact>
    Public Sub SavedSettingsOpenAgain()
        Dim saved As String = Path.GetTempFileName()
        form.OpenSettings(sample)
        Assert.Equal(12000D, form.RevLimit.Value)
        form.RevLimit.Value = 12100
        form.SaveSettings(saved)
        ' Moving the value away means only reopening the saved file can bring back 12100.
        form.RevLimit.Value = 100
        form.OpenSettings(saved)
        CollectData()

        Assert.Contains("06: 12100 <rev limit>", avrDataString)
        Assert.Equal(File.ReadAllText(saved), avrDataString)
    End Sub

    <Fact>
    Public Sub WrittenImageReadsBackTheSame()
        Dim first As String = Path.GetTempFileName(), second As String = Path.GetTempFileName()
        form.OpenSettings(sample)
        form.RevLimit.Value = 12100
        form.WriteImage(first)
        ' Reopening the sample puts 12000 back, so the check below proves the value came from the
        ' image file.
        form.OpenSettings(sample)
        form.ReadImage(first)
        Assert.Equal(12100D, form.RevLimit.Value)
        form.WriteImage(second)

        Assert.Equal(550, File.ReadAllBytes(first).Length)
        Assert.Equal(File.ReadAllBytes(first), File.ReadAllBytes(second))
    End Sub
End Class
