' Reads a device's extended event log in two levels and keeps the decoded text in module-wide
' arrays. ReadMoreEventlog_Big reads an event count from address 10001, then fetches a nine-word
' header per event and turns its date, time and alarm, protection and fault bit words into text.
' ReadMoreEventlog_Small reads the sixty 29-word snapshots stored after one event's header. Both
' overwrite their shared array and drive Common.ProgressBar. ClearMoreEvent writes zero to address
' 10001, and module events report when a header read ends or a clear succeeds.
Option Strict Off
Option Explicit On

Imports NorleNix

Module Mod_MoreEvent_HP16S100

    ''' <summary>
    ''' One decoded event header; every field except the record number is display text built by
    ''' ReadMoreEventlog_Big.
    ''' </summary>
    Public Structure _MoreEventRecord_Big
        Dim EventType As String
        Dim EventAlarm As String

        Dim EventProtect As String
        Dim EventFault As String

        Dim EventDate As String
        Dim EventTime As String

        ''' <summary>
        ''' The 1-based record number the header was read from, so entry k holds k + 1.
        ''' </summary>
        Dim MoreEvent_SmallAddr As UInt32



    End Structure
    Public MoreEventRecord_Big() As _MoreEventRecord_Big
    '//////////////////////////////////////////
    Public Structure _MoreEventRecord_Small
        Dim EventVolt As String
        Dim EventCurrent As String

        Dim EventSOC As String	'SOC
        Dim EventSOH As String	'SOH

        Dim EventLeft As String
        Dim EventTotal As String

        Dim EventLoop As String

        Dim EventV1 As String
        Dim EventV2 As String
        Dim EventV3 As String
        Dim EventV4 As String
        Dim EventV5 As String
        Dim EventV6 As String
        Dim EventV7 As String
        Dim EventV8 As String
        Dim EventV9 As String
        Dim EventV10 As String
        Dim EventV11 As String
        Dim EventV12 As String
        Dim EventV13 As String
        Dim EventV14 As String
        Dim EventV15 As String
        Dim EventV16 As String

        Dim EventTemp1 As String
        Dim EventTemp2 As String
        Dim EventTemp3 As String
        Dim EventTemp4 As String

        Dim EventMOSTemp As String
        Dim EventETemp As String



    End Structure
    Public MoreEventRecord_Small() As _MoreEventRecord_Small
    Public selectID As Integer
    Public Event ReadMoreOverEvent_Big()
    Public Event Clear_MoreEvent()
    Public MoreEventRecord_SmallAddr As UInt32
    ''' <summary>
    ''' Holds the event count for reads and takes the zero written by ClearMoreEvent.
    ''' </summary>
    Public Const MoreEventAddr As UInt32 = 10001


    ''' <summary>
    ''' Returns False on any failed read or exception, but the Finally block raises
    ''' ReadMoreOverEvent_Big on every exit path, including the zero-event and failure exits.
    ''' </summary>
    Public Function ReadMoreEventlog_Big() As Boolean
        Try
            Common.ProgressBar.Value = 20
            If ReadWriteData(ModAddr, 3, MoreEventAddr, 1, 0) = False Then
                ReadMoreEventlog_Big = False
                Exit Function
            End If
            Common.ProgressBar.Value = 40
            Dim EventMaxNum As Int16
            EventMaxNum = InData(0)
            If EventMaxNum = 0 Then
                ' A bound of -1 gives an empty array rather than Nothing, so callers can use
                ' Length safely when there are no events.
                ReDim MoreEventRecord_Big(-1)
                ReadMoreEventlog_Big = True
                Exit Function
            End If
            ReDim MoreEventRecord_Big(EventMaxNum - 1)
            For actgrp As Int16 = 0 To EventMaxNum - 1
                ' Reads enum_MoreEventRecord_Big.总数 (9) words from offset 0 of record actgrp + 1,
                ' so InData indexes match that enum.
                If ReadWriteDataHistory(ModAddr, 20, 2, actgrp + 1, 0, enum_MoreEventRecord_Big.总数, 0) = False Then
                    ReadMoreEventlog_Big = False
                    Exit Function
                End If
                Common.ProgressBar.Value = 40 + 10 * (actgrp + 1)
                With MoreEventRecord_Big(actgrp)
                    ' Each word packs two fields, low byte first; for example InData(1) = 792
                    ' (&H318) gives year byte 24 and month 3, so the date starts "2024-03". Right
                    ' keeps the last two digits.
                    .EventDate = "20" + Right(Format(InData(1) Mod 256, "00"), 2) + "-" + Right(Format(InData(1) >> 8, "00"), 2) + "-" + Right(Format(InData(2) Mod 256, "00"), 2)
                    ' Same byte layout: hour is the high byte of word 2, and minute and second are
                    ' the low and high bytes of word 3.
                    .EventTime = Format(InData(2) >> 8, "00") + ":" + Format(InData(3) Mod 256, "00") + ":" + Format(InData(3) >> 8, "00")
                End With

                Dim tempstr As String
                tempstr = ""
                ' Only words 4, 6 and 8 (告警1, 保护1, 故障) are decoded, using 14, 16 and 8 bits
                ' respectively. Each set bit appends its table text plus a space.
                If Common.Language = _Language.简体中文 Then
                    For i As Integer = 0 To 13
                        If BitDataN(InData(4), i) = True Then tempstr = tempstr & Warn_C(i) & " "
                    Next
                    ' An empty result is replaced by the language's "none" text so the field is
                    ' never blank.
                    MoreEventRecord_Big(actgrp).EventAlarm = IIf(tempstr.Length > 0, tempstr, "无")
                    tempstr = ""
                    For i As Integer = 0 To 15
                        If BitDataN(InData(6), i) = True Then tempstr = tempstr & Protect_C(i) & " "
                    Next
                    MoreEventRecord_Big(actgrp).EventProtect = IIf(tempstr.Length > 0, tempstr, "无")
                    tempstr = ""
                    For i As Integer = 0 To 7
                        If BitDataN(InData(8), i) = True Then tempstr = tempstr & Fault_C(i) & " "
                    Next
                    MoreEventRecord_Big(actgrp).EventFault = IIf(tempstr.Length > 0, tempstr, "无")
                ElseIf Common.Language = _Language.繁体中文 Then
                Else
                    For i As Integer = 0 To 13
                        If BitDataN(InData(4), i) = True Then tempstr = tempstr & Warn_E(i) + " "
                    Next
                    MoreEventRecord_Big(actgrp).EventAlarm = IIf(tempstr.Length > 0, tempstr, "NONE")
                    tempstr = ""
                    For i As Integer = 0 To 15
                        If BitDataN(InData(6), i) = True Then tempstr = tempstr & Protect_E(i) + " "
                    Next
                    MoreEventRecord_Big(actgrp).EventProtect = IIf(tempstr.Length > 0, tempstr, "NONE")
                    tempstr = ""
                    For i As Integer = 0 To 7
                        If BitDataN(InData(8), i) = True Then tempstr = tempstr & Fault_E(i) + " "
                    Next
                    MoreEventRecord_Big(actgrp).EventFault = IIf(tempstr.Length > 0, tempstr, "NONE")
                End If
                MoreEventRecord_Big(actgrp).MoreEvent_SmallAddr = actgrp + 1 '2014-09-04

            Next
            Common.ProgressBar.Value = 95
            ReadMoreEventlog_Big = True
            Exit Function
        Catch ex As Exception
            ReadMoreEventlog_Big = False
            Exit Function
        Finally
            RaiseEvent ReadMoreOverEvent_Big()
        End Try
    End Function

    ''' <summary>
    ''' startAddr selects the record, as in the header read. A failed read or exception returns
    ''' False and leaves the array partly filled, and unlike the header read it raises no event.
    ''' </summary>
    Public Function ReadMoreEventlog_Small(startAddr As UInt32) As Boolean
        Const ListLen As Int16 = 29
        Try
            ReDim MoreEventRecord_Small(59)
            For actgrp As Int16 = 0 To 59
                ' Snapshot k begins right after the 9-word header, at offset 9 + 29 * k; for
                ' example k = 2 reads words 67 to 95.
                If ReadWriteDataHistory(ModAddr, 20, 2, startAddr, enum_MoreEventRecord_Big.总数 + ListLen * actgrp, ListLen, 0) = False Then
                    ReadMoreEventlog_Small = False
                    Exit Function
                End If
                With MoreEventRecord_Small(actgrp)
                    ' Voltage and capacities are in hundredths and SOC and SOH in tenths; for
                    ' example 5234 becomes "52.34".
                    .EventVolt = Format(InData(0) / 100, "0.00")
                    ' Current alone goes through Cint16 before scaling, unlike the other words.
                    .EventCurrent = Format(Cint16(InData(1)) / 100, "0.00")
                    .EventSOC = Format(InData(2) / 10, "0.0")
                    .EventSOH = Format(InData(3) / 10, "0.0")
                    .EventLeft = Format(InData(4) / 100, "0.00")
                    .EventTotal = Format(InData(5) / 100, "0.00")
                    ' Cycle count and cell voltages are stored as the raw word values, converted
                    ' to strings.
                    .EventLoop = InData(6)
                    .EventV1 = InData(7)
                    .EventV2 = InData(8)
                    .EventV3 = InData(9)
                    .EventV4 = InData(10)
                    .EventV5 = InData(11)
                    .EventV6 = InData(12)
                    .EventV7 = InData(13)
                    .EventV8 = InData(14)
                    .EventV9 = InData(15)
                    .EventV10 = InData(16)
                    .EventV11 = InData(17)
                    .EventV12 = InData(18)
                    .EventV13 = InData(19)
                    .EventV14 = InData(20)
                    .EventV15 = InData(21)
                    .EventV16 = InData(22)
                    ' Temperatures are converted by GetMonitorValue with argument 1 instead of
                    ' fixed scaling.
                    .EventTemp1 = GetMonitorValue(InData(23), 1)
                    .EventTemp2 = GetMonitorValue(InData(24), 1)
                    .EventTemp3 = GetMonitorValue(InData(25), 1)
                    .EventTemp4 = GetMonitorValue(InData(26), 1)
                    .EventMOSTemp = GetMonitorValue(InData(27), 1)
                    .EventETemp = GetMonitorValue(InData(28), 1)
                End With
                Common.ProgressBar.Value += 1
            Next
            Common.ProgressBar.Value = 100
            ReadMoreEventlog_Small = True
            Exit Function
        Catch ex As Exception
            ReadMoreEventlog_Small = False
            Exit Function
        End Try
    End Function

    Public Function ClearMoreEvent() As Boolean
        ' Uses address 0 instead of ModAddr. Clear_MoreEvent is raised only when this write
        ' succeeds.
        If ReadWriteData(0, 6, MoreEventAddr, 0, 0) = False Then Return False
        RaiseEvent Clear_MoreEvent()
        Return True
    End Function
    ''' <summary>
    ''' Word offsets within a header record. 总数 (9) is both the count read per header and the offset
    ''' where snapshots begin.
    ''' </summary>
    Public Enum enum_MoreEventRecord_Big
        事件
        年月
        日时
        分秒
        告警1
        告警2
        保护1
        保护2
        故障
        总数
    End Enum

    ''' <summary>
    ''' Word offsets within one snapshot. 总数 (29) matches ListLen in ReadMoreEventlog_Small.
    ''' </summary>
    Public Enum enum_MoreEventRecord_Small
        总电池电压
        总电流
        SOC
        SOH
        剩余容量
        满充容量
        循环次数
        单体电压1
        单体电压2
        单体电压3
        单体电压4
        单体电压5
        单体电压6
        单体电压7
        单体电压8
        单体电压9
        单体电压10
        单体电压11
        单体电压12
        单体电压13
        单体电压14
        单体电压15
        单体电压16
        温度1
        温度2
        温度3
        温度4
        MOS管温度
        环境温度
        总数
    End Enum

End Module
