' The main window: a row for each record of the settings text, 05 to 43 in record order, with the
' record's label and its controls. Each number box holds every value that the EEPROM image can.
Partial Class Form1
    Inherits Form

    Friend StaticAngle, RevLimit, DelayComp, PulsesPerRev, IgnMap, Ign1Tps1Angle1, Ign1Tps1Angle2,
        Ign1Tps1Angle3, Ign1Tps1Angle4, Ign1Tps1Angle5, Ign1Tps1Angle6, Ign1Tps1Angle7, Ign1Tps1Angle8,
        Ign1Tps1Angle9, Ign1Tps1Angle10, Ign1Tps1Angle11, Ign1Tps1Angle12, Ign2Tps1Angle1, Ign2Tps1Angle2,
        Ign2Tps1Angle3, Ign2Tps1Angle4, Ign2Tps1Angle5, Ign2Tps1Angle6, Ign2Tps1Angle7, Ign2Tps1Angle8,
        Ign2Tps1Angle9, Ign2Tps1Angle10, Ign2Tps1Angle11, Ign2Tps1Angle12, Ign1Tps2Angle1, Ign1Tps2Angle2,
        Ign1Tps2Angle3, Ign1Tps2Angle4, Ign1Tps2Angle5, Ign1Tps2Angle6, Ign1Tps2Angle7, Ign1Tps2Angle8,
        Ign1Tps2Angle9, Ign1Tps2Angle10, Ign1Tps2Angle11, Ign1Tps2Angle12, Ign2Tps2Angle1, Ign2Tps2Angle2,
        Ign2Tps2Angle3, Ign2Tps2Angle4, Ign2Tps2Angle5, Ign2Tps2Angle6, Ign2Tps2Angle7, Ign2Tps2Angle8,
        Ign2Tps2Angle9, Ign2Tps2Angle10, Ign2Tps2Angle11, Ign2Tps2Angle12, Ign1Tps3Angle1, Ign1Tps3Angle2,
        Ign1Tps3Angle3, Ign1Tps3Angle4, Ign1Tps3Angle5, Ign1Tps3Angle6, Ign1Tps3Angle7, Ign1Tps3Angle8,
        Ign1Tps3Angle9, Ign1Tps3Angle10, Ign1Tps3Angle11, Ign1Tps3Angle12, Ign2Tps3Angle1, Ign2Tps3Angle2,
        Ign2Tps3Angle3, Ign2Tps3Angle4, Ign2Tps3Angle5, Ign2Tps3Angle6, Ign2Tps3Angle7, Ign2Tps3Angle8,
        Ign2Tps3Angle9, Ign2Tps3Angle10, Ign2Tps3Angle11, Ign2Tps3Angle12, Ign1Tps1Rpm1, Ign1Tps1Rpm2,
        Ign1Tps1Rpm3, Ign1Tps1Rpm4, Ign1Tps1Rpm5, Ign1Tps1Rpm6, Ign1Tps1Rpm7, Ign1Tps1Rpm8, Ign1Tps1Rpm9,
        Ign1Tps1Rpm10, Ign1Tps1Rpm11, Ign1Tps1Rpm12, Ign2Tps1Rpm1, Ign2Tps1Rpm2, Ign2Tps1Rpm3, Ign2Tps1Rpm4,
        Ign2Tps1Rpm5, Ign2Tps1Rpm6, Ign2Tps1Rpm7, Ign2Tps1Rpm8, Ign2Tps1Rpm9, Ign2Tps1Rpm10, Ign2Tps1Rpm11,
        Ign2Tps1Rpm12, Ign1Tps2Rpm1, Ign1Tps2Rpm2, Ign1Tps2Rpm3, Ign1Tps2Rpm4, Ign1Tps2Rpm5, Ign1Tps2Rpm6,
        Ign1Tps2Rpm7, Ign1Tps2Rpm8, Ign1Tps2Rpm9, Ign1Tps2Rpm10, Ign1Tps2Rpm11, Ign1Tps2Rpm12, Ign2Tps2Rpm1,
        Ign2Tps2Rpm2, Ign2Tps2Rpm3, Ign2Tps2Rpm4, Ign2Tps2Rpm5, Ign2Tps2Rpm6, Ign2Tps2Rpm7, Ign2Tps2Rpm8,
        Ign2Tps2Rpm9, Ign2Tps2Rpm10, Ign2Tps2Rpm11, Ign2Tps2Rpm12, Ign1Tps3Rpm1, Ign1Tps3Rpm2, Ign1Tps3Rpm3,
        Ign1Tps3Rpm4, Ign1Tps3Rpm5, Ign1Tps3Rpm6, Ign1Tps3Rpm7, Ign1Tps3Rpm8, Ign1Tps3Rpm9, Ign1Tps3Rpm10,
        Ign1Tps3Rpm11, Ign1Tps3Rpm12, Ign2Tps3Rpm1, Ign2Tps3Rpm2, Ign2Tps3Rpm3, Ign2Tps3Rpm4, Ign2Tps3Rpm5,
        Ign2Tps3Rpm6, Ign2Tps3Rpm7, Ign2Tps3Rpm8, Ign2Tps3Rpm9, Ign2Tps3Rpm10, Ign2Tps3Rpm11, Ign2Tps3Rpm12,
        IgnMap1Points, IgnMap2Points, TpsClose, TpsOpen, SolTps1Rpm1, SolTps1Rpm2, SolTps1Rpm3, SolTps1Rpm4,
        SolTps1Rpm5, SolTps1Rpm6, SolTps1Rpm7, SolTps1Rpm8, SolTps2Rpm1, SolTps2Rpm2, SolTps2Rpm3,
        SolTps2Rpm4, SolTps2Rpm5, SolTps2Rpm6, SolTps2Rpm7, SolTps2Rpm8, SolTps3Rpm1, SolTps3Rpm2,
        SolTps3Rpm3, SolTps3Rpm4, SolTps3Rpm5, SolTps3Rpm6, SolTps3Rpm7, SolTps3Rpm8, SolTps1Angle1,
        SolTps1Angle2, SolTps1Angle3, SolTps1Angle4, SolTps1Angle5, SolTps1Angle6, SolTps1Angle7,
        SolTps1Angle8, SolTps2Angle1, SolTps2Angle2, SolTps2Angle3, SolTps2Angle4, SolTps2Angle5,
        SolTps2Angle6, SolTps2Angle7, SolTps2Angle8, SolTps3Angle1, SolTps3Angle2, SolTps3Angle3,
        SolTps3Angle4, SolTps3Angle5, SolTps3Angle6, SolTps3Angle7, SolTps3Angle8, ShiftLight,
        ShiftKillTime, Advance, PowerJet1OnRpm, PowerJet1OffRpm, PowerJet1OnTps, PowerJet1OffTps,
        PowerJet2OnRpm, PowerJet2OffRpm, PowerJet2OnTps, PowerJet2OffTps, PvMap, PvClosePosition,
        PvOpenPosition, PvDeviation, PvMap1Points, PvMap2Points, PvMap3Points, PvMap4Points, PvMap5Points,
        Pv1Angle1, Pv1Angle2, Pv1Angle3, Pv1Angle4, Pv1Angle5, Pv1Angle6, Pv1Angle7, Pv1Angle8, Pv2Angle1,
        Pv2Angle2, Pv2Angle3, Pv2Angle4, Pv2Angle5, Pv2Angle6, Pv2Angle7, Pv2Angle8, Pv3Angle1, Pv3Angle2,
        Pv3Angle3, Pv3Angle4, Pv3Angle5, Pv3Angle6, Pv3Angle7, Pv3Angle8, Pv4Angle1, Pv4Angle2, Pv4Angle3,
        Pv4Angle4, Pv4Angle5, Pv4Angle6, Pv4Angle7, Pv4Angle8, Pv5Angle1, Pv5Angle2, Pv5Angle3, Pv5Angle4,
        Pv5Angle5, Pv5Angle6, Pv5Angle7, Pv5Angle8, Pv1Rpm1, Pv1Rpm2, Pv1Rpm3, Pv1Rpm4, Pv1Rpm5, Pv1Rpm6,
        Pv1Rpm7, Pv1Rpm8, Pv2Rpm1, Pv2Rpm2, Pv2Rpm3, Pv2Rpm4, Pv2Rpm5, Pv2Rpm6, Pv2Rpm7, Pv2Rpm8, Pv3Rpm1,
        Pv3Rpm2, Pv3Rpm3, Pv3Rpm4, Pv3Rpm5, Pv3Rpm6, Pv3Rpm7, Pv3Rpm8, Pv4Rpm1, Pv4Rpm2, Pv4Rpm3, Pv4Rpm4,
        Pv4Rpm5, Pv4Rpm6, Pv4Rpm7, Pv4Rpm8, Pv5Rpm1, Pv5Rpm2, Pv5Rpm3, Pv5Rpm4, Pv5Rpm5, Pv5Rpm6, Pv5Rpm7,
        Pv5Rpm8, PowerJet1Tps1, PowerJet1Tps2, PowerJet1Range1Rpm1, PowerJet1Range1Rpm2,
        PowerJet1Range1Rpm3, PowerJet1Range1Rpm4, PowerJet1Range1Rpm5, PowerJet1Range2Rpm1,
        PowerJet1Range2Rpm2, PowerJet1Range2Rpm3, PowerJet1Range2Rpm4, PowerJet1Range2Rpm5,
        PowerJet1Range3Rpm1, PowerJet1Range3Rpm2, PowerJet1Range3Rpm3, PowerJet1Range3Rpm4,
        PowerJet1Range3Rpm5 As New NumberBox
    Friend TpsEnable, SmartShift, TctMode, IgnMapSw, DutySolenoidEnable, HighLevelStop, PowerUpTest, PvMapSw,
        PowerJet1AdvancedMode, PowerJet1Range1Onoff1, PowerJet1Range1Onoff2, PowerJet1Range1Onoff3,
        PowerJet1Range1Onoff4, PowerJet1Range1Onoff5, PowerJet1Range1Onoff6, PowerJet1Range2Onoff1,
        PowerJet1Range2Onoff2, PowerJet1Range2Onoff3, PowerJet1Range2Onoff4, PowerJet1Range2Onoff5,
        PowerJet1Range2Onoff6, PowerJet1Range3Onoff1, PowerJet1Range3Onoff2, PowerJet1Range3Onoff3,
        PowerJet1Range3Onoff4, PowerJet1Range3Onoff5, PowerJet1Range3Onoff6 As New CheckBox
    Private rows As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
    Private nextRowTop As Integer = 4

    Public Sub New()
        Text = "DalveLin"
        ClientSize = New Size(1000, 700)
        AddRow("static angle", 0, 6553.5D, 1, StaticAngle)
        AddRow("rev limit", 0, 25500, 0, RevLimit)
        AddRow("delay comp", 0, 2550, 0, DelayComp)
        AddRow("pulse per rev", 0, 255, 0, PulsesPerRev)
        AddRow("ign setting nr", 0, 255, 0, IgnMap)
        AddRow("ign angle #1 TPS 0-33%", 0, 6553.5D, 1,
               Ign1Tps1Angle1, Ign1Tps1Angle2, Ign1Tps1Angle3, Ign1Tps1Angle4, Ign1Tps1Angle5, Ign1Tps1Angle6,
               Ign1Tps1Angle7, Ign1Tps1Angle8, Ign1Tps1Angle9, Ign1Tps1Angle10, Ign1Tps1Angle11,
               Ign1Tps1Angle12)
        AddRow("ign angle #2 TPS 0-33%", 0, 6553.5D, 1,
               Ign2Tps1Angle1, Ign2Tps1Angle2, Ign2Tps1Angle3, Ign2Tps1Angle4, Ign2Tps1Angle5, Ign2Tps1Angle6,
               Ign2Tps1Angle7, Ign2Tps1Angle8, Ign2Tps1Angle9, Ign2Tps1Angle10, Ign2Tps1Angle11,
               Ign2Tps1Angle12)
        AddRow("ign angle #1 TPS 66%", 0, 6553.5D, 1,
               Ign1Tps2Angle1, Ign1Tps2Angle2, Ign1Tps2Angle3, Ign1Tps2Angle4, Ign1Tps2Angle5, Ign1Tps2Angle6,
               Ign1Tps2Angle7, Ign1Tps2Angle8, Ign1Tps2Angle9, Ign1Tps2Angle10, Ign1Tps2Angle11,
               Ign1Tps2Angle12)
        AddRow("ign angle #2 TPS 66%", 0, 6553.5D, 1,
               Ign2Tps2Angle1, Ign2Tps2Angle2, Ign2Tps2Angle3, Ign2Tps2Angle4, Ign2Tps2Angle5, Ign2Tps2Angle6,
               Ign2Tps2Angle7, Ign2Tps2Angle8, Ign2Tps2Angle9, Ign2Tps2Angle10, Ign2Tps2Angle11,
               Ign2Tps2Angle12)
        AddRow("ign angle #1 TPS 100%", 0, 6553.5D, 1,
               Ign1Tps3Angle1, Ign1Tps3Angle2, Ign1Tps3Angle3, Ign1Tps3Angle4, Ign1Tps3Angle5, Ign1Tps3Angle6,
               Ign1Tps3Angle7, Ign1Tps3Angle8, Ign1Tps3Angle9, Ign1Tps3Angle10, Ign1Tps3Angle11,
               Ign1Tps3Angle12)
        AddRow("ign angle #2 TPS 100%", 0, 6553.5D, 1,
               Ign2Tps3Angle1, Ign2Tps3Angle2, Ign2Tps3Angle3, Ign2Tps3Angle4, Ign2Tps3Angle5, Ign2Tps3Angle6,
               Ign2Tps3Angle7, Ign2Tps3Angle8, Ign2Tps3Angle9, Ign2Tps3Angle10, Ign2Tps3Angle11,
               Ign2Tps3Angle12)
        AddRow("ign Rpm #1 TPS 0-33%", 0, 25500, 0,
               Ign1Tps1Rpm1, Ign1Tps1Rpm2, Ign1Tps1Rpm3, Ign1Tps1Rpm4, Ign1Tps1Rpm5, Ign1Tps1Rpm6,
               Ign1Tps1Rpm7, Ign1Tps1Rpm8, Ign1Tps1Rpm9, Ign1Tps1Rpm10, Ign1Tps1Rpm11, Ign1Tps1Rpm12)
        AddRow("ign Rpm #2 TPS 0-33%", 0, 25500, 0,
               Ign2Tps1Rpm1, Ign2Tps1Rpm2, Ign2Tps1Rpm3, Ign2Tps1Rpm4, Ign2Tps1Rpm5, Ign2Tps1Rpm6,
               Ign2Tps1Rpm7, Ign2Tps1Rpm8, Ign2Tps1Rpm9, Ign2Tps1Rpm10, Ign2Tps1Rpm11, Ign2Tps1Rpm12)
        AddRow("ign Rpm #1 TPS 66%", 0, 25500, 0,
               Ign1Tps2Rpm1, Ign1Tps2Rpm2, Ign1Tps2Rpm3, Ign1Tps2Rpm4, Ign1Tps2Rpm5, Ign1Tps2Rpm6,
               Ign1Tps2Rpm7, Ign1Tps2Rpm8, Ign1Tps2Rpm9, Ign1Tps2Rpm10, Ign1Tps2Rpm11, Ign1Tps2Rpm12)
        AddRow("ign Rpm #2 TPS 66%", 0, 25500, 0,
               Ign2Tps2Rpm1, Ign2Tps2Rpm2, Ign2Tps2Rpm3, Ign2Tps2Rpm4, Ign2Tps2Rpm5, Ign2Tps2Rpm6,
               Ign2Tps2Rpm7, Ign2Tps2Rpm8, Ign2Tps2Rpm9, Ign2Tps2Rpm10, Ign2Tps2Rpm11, Ign2Tps2Rpm12)
        AddRow("ign Rpm #1 TPS 100%", 0, 25500, 0,
               Ign1Tps3Rpm1, Ign1Tps3Rpm2, Ign1Tps3Rpm3, Ign1Tps3Rpm4, Ign1Tps3Rpm5, Ign1Tps3Rpm6,
               Ign1Tps3Rpm7, Ign1Tps3Rpm8, Ign1Tps3Rpm9, Ign1Tps3Rpm10, Ign1Tps3Rpm11, Ign1Tps3Rpm12)
        AddRow("ign rev #2 TPS 100%", 0, 25500, 0,
               Ign2Tps3Rpm1, Ign2Tps3Rpm2, Ign2Tps3Rpm3, Ign2Tps3Rpm4, Ign2Tps3Rpm5, Ign2Tps3Rpm6,
               Ign2Tps3Rpm7, Ign2Tps3Rpm8, Ign2Tps3Rpm9, Ign2Tps3Rpm10, Ign2Tps3Rpm11, Ign2Tps3Rpm12)
        AddRow("nr ign points", 0, 255, 0, IgnMap1Points, IgnMap2Points)
        AddRow("enable TPS", 0, 1, 0, TpsEnable)
        AddRow("TPS close", 0, 65535, 0, TpsClose)
        AddRow("TPS open", 0, 65535, 0, TpsOpen)
        AddRow("duty sol rev TPS 0-33%", 0, 25500, 0,
               SolTps1Rpm1, SolTps1Rpm2, SolTps1Rpm3, SolTps1Rpm4, SolTps1Rpm5, SolTps1Rpm6, SolTps1Rpm7,
               SolTps1Rpm8)
        AddRow("duty sol rev TPS 34-66%", 0, 25500, 0,
               SolTps2Rpm1, SolTps2Rpm2, SolTps2Rpm3, SolTps2Rpm4, SolTps2Rpm5, SolTps2Rpm6, SolTps2Rpm7,
               SolTps2Rpm8)
        AddRow("duty sol rev TPS 67-100%", 0, 25500, 0,
               SolTps3Rpm1, SolTps3Rpm2, SolTps3Rpm3, SolTps3Rpm4, SolTps3Rpm5, SolTps3Rpm6, SolTps3Rpm7,
               SolTps3Rpm8)
        AddRow("duty sol power TPS 0-33%", 0, 255, 0,
               SolTps1Angle1, SolTps1Angle2, SolTps1Angle3, SolTps1Angle4, SolTps1Angle5, SolTps1Angle6,
               SolTps1Angle7, SolTps1Angle8)
        AddRow("duty sol power TPS 34-66%", 0, 255, 0,
               SolTps2Angle1, SolTps2Angle2, SolTps2Angle3, SolTps2Angle4, SolTps2Angle5, SolTps2Angle6,
               SolTps2Angle7, SolTps2Angle8)
        AddRow("duty sol power TPS 67-100%", 0, 255, 0,
               SolTps3Angle1, SolTps3Angle2, SolTps3Angle3, SolTps3Angle4, SolTps3Angle5, SolTps3Angle6,
               SolTps3Angle7, SolTps3Angle8)
        AddRow("shift light", 0, 25500, 0, ShiftLight)
        AddRow("kill time", 0, 255, 0, ShiftKillTime)
        AddRow("smart shift", 0, 1, 0, SmartShift)
        AddRow("TCT mode", 0, 1, 0, TctMode)
        AddRow("ign sw", 0, 1, 0, IgnMapSw)
        AddRow("advance", -12.8D, 12.7D, 1, Advance)
        AddRow("power jet 1", 0, 25500, 0, PowerJet1OnRpm, PowerJet1OffRpm, PowerJet1OnTps, PowerJet1OffTps)
        AddRow("power jet 2", 0, 25500, 0, PowerJet2OnRpm, PowerJet2OffRpm, PowerJet2OnTps, PowerJet2OffTps)
        ' Only the rpm values of records 26 and 27 are scaled by 100; the tps values are bytes.
        For Each box In {PowerJet1OnTps, PowerJet1OffTps, PowerJet2OnTps, PowerJet2OffTps}
            box.Maximum = 255
        Next
        AddRow("solenoid output type", 0, 1, 0, DutySolenoidEnable)
        AddRow("stop sw mode", 0, 1, 0, HighLevelStop)
        AddRow("pv setting nr", 0, 255, 0, PvMap)
        AddRow("pv close", 0, 65535, 0, PvClosePosition)
        AddRow("pv open", 0, 65535, 0, PvOpenPosition)
        AddRow("pv deviation", 0, 255, 0, PvDeviation)
        AddRow("pv test", 0, 1, 0, PowerUpTest)
        AddRow("nr pv points", 0, 255, 0,
               PvMap1Points, PvMap2Points, PvMap3Points, PvMap4Points, PvMap5Points)
        AddRow("pv angle #1", 0, 255, 0,
               Pv1Angle1, Pv1Angle2, Pv1Angle3, Pv1Angle4, Pv1Angle5, Pv1Angle6, Pv1Angle7, Pv1Angle8)
        AddRow("pv angle #2", 0, 255, 0,
               Pv2Angle1, Pv2Angle2, Pv2Angle3, Pv2Angle4, Pv2Angle5, Pv2Angle6, Pv2Angle7, Pv2Angle8)
        AddRow("pv angle #3", 0, 255, 0,
               Pv3Angle1, Pv3Angle2, Pv3Angle3, Pv3Angle4, Pv3Angle5, Pv3Angle6, Pv3Angle7, Pv3Angle8)
        AddRow("pv angle #4", 0, 255, 0,
               Pv4Angle1, Pv4Angle2, Pv4Angle3, Pv4Angle4, Pv4Angle5, Pv4Angle6, Pv4Angle7, Pv4Angle8)
        AddRow("pv angle #5", 0, 255, 0,
               Pv5Angle1, Pv5Angle2, Pv5Angle3, Pv5Angle4, Pv5Angle5, Pv5Angle6, Pv5Angle7, Pv5Angle8)
        AddRow("pv rev #1", 0, 25500, 0,
               Pv1Rpm1, Pv1Rpm2, Pv1Rpm3, Pv1Rpm4, Pv1Rpm5, Pv1Rpm6, Pv1Rpm7, Pv1Rpm8)
        AddRow("pv rev #2", 0, 25500, 0,
               Pv2Rpm1, Pv2Rpm2, Pv2Rpm3, Pv2Rpm4, Pv2Rpm5, Pv2Rpm6, Pv2Rpm7, Pv2Rpm8)
        AddRow("pv rev #3", 0, 25500, 0,
               Pv3Rpm1, Pv3Rpm2, Pv3Rpm3, Pv3Rpm4, Pv3Rpm5, Pv3Rpm6, Pv3Rpm7, Pv3Rpm8)
        AddRow("pv rev #4", 0, 25500, 0,
               Pv4Rpm1, Pv4Rpm2, Pv4Rpm3, Pv4Rpm4, Pv4Rpm5, Pv4Rpm6, Pv4Rpm7, Pv4Rpm8)
        AddRow("pv rev #5", 0, 25500, 0,
               Pv5Rpm1, Pv5Rpm2, Pv5Rpm3, Pv5Rpm4, Pv5Rpm5, Pv5Rpm6, Pv5Rpm7, Pv5Rpm8)
        AddRow("pv sw", 0, 1, 0, PvMapSw)
        AddRow("power jet 1 mode", 0, 1, 0, PowerJet1AdvancedMode)
        AddRow("power jet 1 tps 1", 0, 127, 0, PowerJet1Tps1)
        AddRow("power jet 1 tps 2", 0, 127, 0, PowerJet1Tps2)
        AddRow("pj 1 rev range 1", 0, 25500, 0,
               PowerJet1Range1Rpm1, PowerJet1Range1Rpm2, PowerJet1Range1Rpm3, PowerJet1Range1Rpm4,
               PowerJet1Range1Rpm5)
        AddRow("pj 1 rev range 2", 0, 25500, 0,
               PowerJet1Range2Rpm1, PowerJet1Range2Rpm2, PowerJet1Range2Rpm3, PowerJet1Range2Rpm4,
               PowerJet1Range2Rpm5)
        AddRow("pj 1 rev range 3", 0, 25500, 0,
               PowerJet1Range3Rpm1, PowerJet1Range3Rpm2, PowerJet1Range3Rpm3, PowerJet1Range3Rpm4,
               PowerJet1Range3Rpm5)
        AddRow("pj 1 on/off range 1", 0, 1, 0,
               PowerJet1Range1Onoff1, PowerJet1Range1Onoff2, PowerJet1Range1Onoff3, PowerJet1Range1Onoff4,
               PowerJet1Range1Onoff5, PowerJet1Range1Onoff6)
        AddRow("pj 1 on/off range 2", 0, 1, 0,
               PowerJet1Range2Onoff1, PowerJet1Range2Onoff2, PowerJet1Range2Onoff3, PowerJet1Range2Onoff4,
               PowerJet1Range2Onoff5, PowerJet1Range2Onoff6)
        AddRow("pj 1 on/off range 3", 0, 1, 0,
               PowerJet1Range3Onoff1, PowerJet1Range3Onoff2, PowerJet1Range3Onoff3, PowerJet1Range3Onoff4,
               PowerJet1Range3Onoff5, PowerJet1Range3Onoff6)
        Controls.Add(rows)
        Dim fileMenu As New ToolStripMenuItem("File")
        fileMenu.DropDownItems.Add("Open...", Nothing, Sub() AskFile(New OpenFileDialog, SettingsFiles, AddressOf OpenSettings))
        fileMenu.DropDownItems.Add("Save...", Nothing, Sub() AskFile(New SaveFileDialog, SettingsFiles, AddressOf SaveSettings))
        fileMenu.DropDownItems.Add("Read EEPROM image...", Nothing, Sub() AskFile(New OpenFileDialog, ImageFiles, AddressOf ReadImage))
        fileMenu.DropDownItems.Add("Write EEPROM image...", Nothing, Sub() AskFile(New SaveFileDialog, ImageFiles, AddressOf WriteImage))
        Dim menu As New MenuStrip
        menu.Items.Add(fileMenu)
        Controls.Add(menu)
    End Sub

    ''' <summary>
    ''' Puts the label and the boxes on the next row. Number boxes get the range and decimal places.
    ''' </summary>
    Private Sub AddRow(ByVal label As String, ByVal minimum As Decimal, ByVal maximum As Decimal, ByVal places As Integer,
                       ByVal ParamArray boxes() As Control)
        rows.Controls.Add(New Label With {.Text = label, .Bounds = New Rectangle(4, nextRowTop + 3, 190, 20)})
        For k = 0 To boxes.Length - 1
            boxes(k).SetBounds(200 + 64 * k, nextRowTop, 60, 22)
            Dim number As NumericUpDown = TryCast(boxes(k), NumericUpDown)
            If number IsNot Nothing Then
                number.Minimum = minimum
                number.Maximum = maximum
                number.DecimalPlaces = places
            End If
        Next
        rows.Controls.AddRange(boxes)
        nextRowTop = nextRowTop + 26
    End Sub

    ''' <summary>
    ''' A NumericUpDown that reads every text it is given. Under Mono, a NumericUpDown whose text
    ''' comes out of formatting unchanged ignores the next text set or typed into it.
    ''' </summary>
    Friend Class NumberBox
        Inherits NumericUpDown

        Protected Overrides Sub UpdateEditText()
            MyBase.UpdateEditText()
            ChangingText = False
        End Sub
    End Class
End Class
