' Builds CRC-checked request frames, sends them over the serial port COM or through the USB
' WriteReport/ReadReport calls, and decodes the replies into Define_HP16S100.InData or
' RealTimeData. Every exchange uses the same steps: reset the shared CRCH/CRCL pair, send the
' frame, start Tmr_Rxd and poll until the reply arrives or Tmr_Rxd_Flag is set, check the CRC, and
' retry or fail. The shared flags Com_Hold, Com_Err, ComData_Err and the USB counter YzCode are
' read and written by every exchange. ReadEventlog uses ReadWriteData for the record count and
' then ReadWriteDataHistory once per record, turning the registers into display strings through
' the bit-name arrays. The rest of the module holds language-switched text lookup, LED and switch
' images driven by bit tests, value and duration formatting, and rotating text-file logging.
Imports System.Threading
Imports System.IO
Imports NorleNix.Common

Module Common_HP16S100
    ''' <summary>
    ''' Result of ReadModulePassword: 通讯失败 when the register read fails, 密码正确 when the stored value
    ''' matches SoftPassword or the InPW dialog returns OK, 密码错误 when that dialog returns anything
    ''' else.
    ''' </summary>
    Enum ReadPWResult
        通讯失败
        密码正确
        密码错误
    End Enum

    ''' <summary>
    ''' ReadEventOne is raised by ReadEventlog after each record is stored. ReadOverEvent is raised
    ''' when all records are read or the user cancels. Clear_Event is raised by ClearEvent after the
    ''' clear request gets a valid reply.
    ''' </summary>
    Public Event ReadEventOne()
    Public Event ReadOverEvent()
    Public Event Clear_Event()

    ''' <summary>
    ''' Same exchange as ReadWriteData, with settings for repeated polling: 500 ms serial timeouts
    ''' and reply wait, one attempt per chunk, and ComData_Err cleared on exit. Returns True only
    ''' when every chunk passed its CRC check.
    ''' </summary>
    Public Function ReadWriteDataPolling(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As Integer, ByVal DataLeng As UInt16, Optional ByVal ByteNum As UInt16 = 0) As Boolean
        NorleNix.Common.debugPrint("#############880 波特率" & COM.BaudRate & "停止位" & COM.StopBits)

        Dim SData() As Byte
        Dim ByteNo, X, ReadLen, StartAddrTemp, MaxLen As UInt16
        Dim Flag As Boolean
        Dim Trial As Short = 1
        Dim Indexs As Byte = 3
        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData功能码" & FunNum & "起始地址" & vbTab & StartAddr & "长度" & DataLeng)

        ByteNo = 0

        ' From here on, any runtime error jumps to fault, for example a serial write timeout or an
        ' index past the reply buffer. The call then returns the Flag of the attempt in progress,
        ' which is False until that attempt's CRC has matched.
        On Error GoTo fault
        ' Com_Hold stays True while the exchange runs and is cleared at fault.
        Com_Hold = True

ReWriteAll:
        ' A frame holds at most 93 registers over USB. On serial it holds 40 at 2400/4800 baud and
        ' 120 otherwise. Only function 3 and 4 requests are split: 250 registers at 9600 baud go out
        ' as 120, 120 and 10, at offsets StartAddrTemp = 0, 120 and 240.
        If USB_Com Then
            MaxLen = 93
            ' YzCode cycles through 1..255: at 255 it wraps to 0 and is then incremented. Each USB
            ' request therefore carries a new value in the address byte in place of Addr, but a
            ' retry does not, because retries re-enter below this step.
            If YzCode = 255 Then
                YzCode = 0
            End If
            YzCode += 1
            Addr = YzCode
        Else
            If _BaudRate = 2400 Or _BaudRate = 4800 Then
                MaxLen = 40
            Else
                MaxLen = 120
            End If
        End If

        If DataLeng > MaxLen And (FunNum = 3 Or FunNum = 4) Then
            ReadLen = MaxLen
        Else
            ReadLen = DataLeng
        End If

ReWriteHalf:
        Flag = False

        ' Com_Err is checked before every attempt. When it is set, the call gives up with Flag
        ' False and sends nothing.
        If Com_Err Then
            GoTo fault
        End If

        ' ByteNum is the full expected reply length. When the caller passes 0, it is derived from
        ' the function code. Example: function 3 with ReadLen 10 expects 25 bytes (address,
        ' function, byte count, 20 data bytes, 2 CRC bytes) with ByteNo 20. Functions 5 and 6
        ' expect their 8-byte echo, and the two bytes at offset 4 are taken as data.
        If ByteNum = 0 Then
            If FunNum = 1 Then
                If ReadLen <= 8 Then
                    ByteNum = 6
                ElseIf ReadLen > 8 And ReadLen <= 16 Then
                    ByteNum = 7
                Else
                    ' Function 1 packs one item per bit. The reply is 3 header bytes, then the
                    ' data bytes (ReadLen / 8 rounded up), then 2 CRC bytes. Example: ReadLen = 20 gives 2 + 1
                    ' + 5 = 8 bytes, 3 of them data.
                    ByteNum = ReadLen \ 8 + IIf(ReadLen Mod 8 <> 0, 1, 0) + 5
                End If
                ByteNo = ByteNum - 5
                Indexs = 3
            ElseIf FunNum = 3 Or FunNum = 4 Then
                ByteNum = ReadLen * 2 + 5
                ByteNo = ByteNum - 5
                Indexs = 3
            ElseIf FunNum = 5 Then
                ByteNum = 8
                ByteNo = ByteNum - 6
                Indexs = 4
            ElseIf FunNum = 6 Then
                ByteNum = 8
                ByteNo = ByteNum - 6
                Indexs = 4
            End If
        Else
            If FunNum = 12 Then
                ByteNo = ByteNum - 4
                Indexs = 2
            Else
                ByteNo = ByteNum - 5
                Indexs = 3
            End If
        End If

        ' The request frame is address, function, register start high/low (StartAddr plus the
        ' chunk offset), count high/low, then the CRC low byte before the high byte. Example:
        ' StartAddr 256 and ReadLen 10 give bytes 2..5 = 01 00 00 0A.
        ReDim SData(7)
        SData(0) = Addr
        SData(1) = FunNum
        SData(2) = (StartAddr + StartAddrTemp) \ 256
        SData(3) = (StartAddr + StartAddrTemp) And &HFF
        SData(4) = (ReadLen) \ 256
        SData(5) = (ReadLen) And &HFF

        ' Calc_CRC folds one byte at a time into the shared CRCH/CRCL pair, so both must be reset
        ' to FF before each frame. The reply check below reuses the same pair, so the request CRC
        ' is copied into SData before that.
        CRCH = 255
        CRCL = 255

        Calc_CRC(SData(0))
        Calc_CRC(SData(1))
        Calc_CRC(SData(2))
        Calc_CRC(SData(3))
        Calc_CRC(SData(4))
        Calc_CRC(SData(5))
        SData(6) = CRCL
        SData(7) = CRCH

        If USB_Com Then
            'USB
            If WriteReport(SData) = 0 Then
                ''第二遍再发数据
                Thread.Sleep(5)
                If WriteReport(SData) = 0 Then
                    GoTo fault
                End If
            End If
        Else
            '串口
            COM.WriteTimeout = 500
            COM.ReadTimeout = 500
            ' Both buffers are emptied before the write, so stale bytes from an earlier exchange
            ' cannot count toward ByteNum in the wait loop.
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()
            COM.Write(SData, 0, 8)
        End If

        ' ByteNum is still 0 here only for a function code other than 1, 3, 4, 5 and 6 with no
        ' caller length. The frame is then sent without waiting for a reply, and the call returns
        ' False.
        If ByteNum = 0 Then
            Return Flag
        End If

        ' The reply buffer replaces the request frame with exactly ByteNum zeroed bytes.
        ReDim SData(ByteNum - 1)

        ' Tmr_Rxd.Elapsed sets Tmr_Rxd_Flag, which bounds the wait to 500 ms here. DoEvents keeps
        ' the UI responsive while this loop spins on the calling thread.
        Tmr_Rxd_Flag = False
        Tmr_Rxd.Interval = 500
        Tmr_Rxd.Enabled = True
        If USB_Com Then
            Do While Not Tmr_Rxd_Flag
                'USB
                If ReadReport(SData) Then
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False
        Else
            ' The serial loop ends early only when BytesToRead equals ByteNum exactly. A longer or
            ' shorter reply waits out the timer and is not read, which leaves SData zeroed for the
            ' CRC test.
            Do While Not Tmr_Rxd_Flag
                '串口
                If COM.BytesToRead = ByteNum Then Exit Do
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False

            If COM.BytesToRead = ByteNum Then
                COM.Read(SData, 0, ByteNum)
            End If
        End If

        CRCH = 255
        CRCL = 255
        ' The CRC runs over every byte except the last two, which hold the received CRC, low byte
        ' then high byte.
        For X = 0 To ByteNum - 3
            Calc_CRC(SData(X))
            Application.DoEvents()
        Next

        ' InData is resized before the CRC check, and Preserve keeps the chunks already stored
        ' below offset StartAddrTemp. Example: the second 120-register chunk has ByteNo 240, so the upper
        ' bound is 240 / 2 - 1 + 120 = 239.
        ReDim Preserve Define_HP16S100.InData(ByteNo / 2 - 1 + StartAddrTemp)

        If SData(ByteNum - 2) = CRCL And SData(ByteNum - 1) = CRCH Then
            If FunNum = 1 Then
                ' Function 1 data bytes are copied unchanged into RealTimeData, one element per
                ' byte, starting at header offset 3.
                For X = 0 To ByteNo - 1
                    Define_HP16S100.RealTimeData(X) = SData(X + Indexs)
                Next
            Else
                For X = 0 To ByteNo - 1 Step 2
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = SData(X + Indexs)
                    ' Registers arrive high byte first: bytes 12 34 become 1234 hex in InData(StartAddrTemp +
                    ' X \ 2).
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = CUShort(Define_HP16S100.InData(X \ 2 + StartAddrTemp) << 8) + SData(X + Indexs + 1)
                Next
            End If
            Flag = True
        End If

        ' Trial starts at 1 in this method, so the first failed attempt already exhausts it and
        ' the call ends at fault.
        If Flag = False Then
            Trial -= 1
            If Trial > 0 Then GoTo ReWriteHalf
            GoTo fault
        End If

        ' This moves on to the next chunk. StartAddrTemp advances the register offset both in the request and
        ' in InData.
        If DataLeng > MaxLen Then
            ' Trial is not reset for the next chunk. A chunk that succeeded leaves it at 1, so
            ' each chunk still gets one attempt.
            If FunNum <> 1 And FunNum <> 5 And FunNum <> 6 Then
                StartAddrTemp = StartAddrTemp + MaxLen
                DataLeng = DataLeng - MaxLen
                ByteNum = 0
                GoTo ReWriteAll
            End If
        End If

fault:
        ' ComData_Err is cleared whether the read succeeded or not, unlike ReadWriteData, which
        ' sets it on failure.
        ComData_Err = False

        Com_Hold = False

        Return Flag
    End Function

    ''' <summary>
    ''' Sends one read or write request and decodes the reply into InData (or RealTimeData for
    ''' function 1). Long function 3/4 reads are split into chunks exactly as in
    ''' ReadWriteDataPolling. Differences from that method: a 1000 ms write timeout and 2000 ms read
    ''' timeout and reply wait, up to three attempts per chunk with Trial reset for each chunk, and
    ''' ComData_Err set True with a connection log line on failure. Returns True only when every
    ''' chunk passed its CRC check.
    ''' </summary>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As Integer, ByVal DataLeng As UInt16, Optional ByVal ByteNum As UInt16 = 0) As Boolean
        NorleNix.Common.debugPrint("#############880 波特率" & COM.BaudRate & "停止位" & COM.StopBits)

        Dim SData() As Byte
        Dim ByteNo, X, ReadLen, StartAddrTemp, MaxLen As UInt16
        Dim Flag As Boolean
        ' Retries take Trial from 3 to 2 to 1, and the third failure (Trial 0) ends at fault.
        Dim Trial As Short = 3
        Dim Indexs As Byte = 3
        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData功能码" & FunNum & "起始地址" & vbTab & StartAddr & "长度" & DataLeng)

        ByteNo = 0

        On Error GoTo fault
        Com_Hold = True

ReWriteAll:
        ' Chunk sizing and the USB address counter match ReadWriteDataPolling: 93 registers over
        ' USB, 40 at 2400/4800 baud, 120 otherwise.
        If USB_Com Then
            MaxLen = 93
            If YzCode = 255 Then
                YzCode = 0
            End If
            YzCode += 1
            Addr = YzCode
        Else
            If _BaudRate = 2400 Or _BaudRate = 4800 Then
                MaxLen = 40
            Else
                MaxLen = 120
            End If
        End If

        If DataLeng > MaxLen And (FunNum = 3 Or FunNum = 4) Then
            ReadLen = MaxLen
        Else
            ReadLen = DataLeng
        End If

' Retries jump back here, after the YzCode step, so a repeated USB request keeps the same address
' byte.
ReWriteHalf:
        Flag = False

        If Com_Err Then
            GoTo fault
        End If

        ' Reply lengths follow the same rules as in ReadWriteDataPolling. For example, a
        ' 120-register read expects 245 bytes.
        If ByteNum = 0 Then
            If FunNum = 1 Then
                If ReadLen <= 8 Then
                    ByteNum = 6
                ElseIf ReadLen > 8 And ReadLen <= 16 Then
                    ByteNum = 7
                Else
                    ByteNum = ReadLen \ 8 + IIf(ReadLen Mod 8 <> 0, 1, 0) + 5
                End If
                ByteNo = ByteNum - 5
                Indexs = 3
            ElseIf FunNum = 3 Or FunNum = 4 Then
                ByteNum = ReadLen * 2 + 5
                ByteNo = ByteNum - 5
                Indexs = 3
            ElseIf FunNum = 5 Then
                ByteNum = 8
                ByteNo = ByteNum - 6
                Indexs = 4
            ElseIf FunNum = 6 Then
                ByteNum = 8
                ByteNo = ByteNum - 6
                Indexs = 4
            End If
        Else
            If FunNum = 12 Then
                ByteNo = ByteNum - 4
                Indexs = 2
            Else
                ByteNo = ByteNum - 5
                Indexs = 3
            End If
        End If

        ReDim SData(7)
        SData(0) = Addr
        SData(1) = FunNum
        SData(2) = (StartAddr + StartAddrTemp) \ 256
        SData(3) = (StartAddr + StartAddrTemp) And &HFF
        ' For functions 5 and 6 these two bytes carry the value to write rather than a count, so
        ' DataLeng is the written value. ClearEvent passes 0 here.
        SData(4) = (ReadLen) \ 256
        SData(5) = (ReadLen) And &HFF

        CRCH = 255
        CRCL = 255

        Calc_CRC(SData(0))
        Calc_CRC(SData(1))
        Calc_CRC(SData(2))
        Calc_CRC(SData(3))
        Calc_CRC(SData(4))
        Calc_CRC(SData(5))
        SData(6) = CRCL
        SData(7) = CRCH

        ' Over USB, a WriteReport that returns 0 is tried once more after 5 ms before the call
        ' gives up.
        If USB_Com Then
            'USB
            If WriteReport(SData) = 0 Then
                ''第二遍再发数据
                Thread.Sleep(5)
                If WriteReport(SData) = 0 Then
                    GoTo fault
                End If
            End If
        Else
            '串口
            COM.WriteTimeout = 1000
            COM.ReadTimeout = 2000
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()
            COM.Write(SData, 0, 8)
        End If

        If ByteNum = 0 Then
            Return Flag
        End If

        ReDim SData(ByteNum - 1)

        Tmr_Rxd_Flag = False
        ' The reply wait is bounded at 2000 ms by Tmr_Rxd.
        Tmr_Rxd.Interval = 2000
        Tmr_Rxd.Enabled = True
        If USB_Com Then
            Do While Not Tmr_Rxd_Flag
                'USB
                If ReadReport(SData) Then
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False
        Else
            Do While Not Tmr_Rxd_Flag
                '串口
                If COM.BytesToRead = ByteNum Then Exit Do
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False

            If COM.BytesToRead = ByteNum Then
                COM.Read(SData, 0, ByteNum)
            End If
        End If

        CRCH = 255
        CRCL = 255
        For X = 0 To ByteNum - 3
            Calc_CRC(SData(X))
            Application.DoEvents()
        Next

        ' A 10-register function 3 read has ByteNo 20, so InData gets upper bound 9. On a first
        ' function 5 or 6 attempt, ByteNo 2 leaves InData(0), which receives the echoed value.
        ReDim Preserve Define_HP16S100.InData(ByteNo / 2 - 1 + StartAddrTemp)

        If SData(ByteNum - 2) = CRCL And SData(ByteNum - 1) = CRCH Then
            If FunNum = 1 Then
                For X = 0 To ByteNo - 1
                    Define_HP16S100.RealTimeData(X) = SData(X + Indexs)
                Next
            Else
                For X = 0 To ByteNo - 1 Step 2
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = SData(X + Indexs)
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = CUShort(Define_HP16S100.InData(X \ 2 + StartAddrTemp) << 8) + SData(X + Indexs + 1)
                Next
            End If
            Flag = True
        End If

        If Flag = False Then
            Trial -= 1
            If Trial > 0 Then GoTo ReWriteHalf
            GoTo fault
        End If


        ' After a successful chunk the remaining count drops by MaxLen. Example: 100 registers
        ' over USB go out as 93 then 7, at offsets 0 and 93; the loop stops once DataLeng (7) is
        ' no longer above MaxLen.
        If DataLeng > MaxLen Then
            If FunNum <> 1 And FunNum <> 5 And FunNum <> 6 Then
                StartAddrTemp = StartAddrTemp + MaxLen
                DataLeng = DataLeng - MaxLen
                ByteNum = 0
                Trial = 3
                GoTo ReWriteAll
            End If
        End If

fault:
        ' A failure sets the shared ComData_Err flag and writes a timestamped line through
        ' debugConnectionPrint. Success clears the flag.
        If Flag = False Then
            ComData_Err = True
            debugConnectionPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ComData_Err = True", False)
        Else
            ComData_Err = False
        End If


        Com_Hold = False

        Return Flag
    End Function

    '******************************************
    '开机界面
    Public Function ReadWritePic(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As UInt64, ByVal DataLeng As Int32, Optional ByVal ByteNum As String = "0", Optional ByVal startProgressBar As Integer = -1, Optional ByVal endProgressBar As Integer = -1) As Boolean
        Dim FrameCount As Short
        NorleNix.Common.debugPrint("#######开机界面操作")

        Dim SData() As Byte
        Dim FrameOffset, FrameLen, indexSub, indexData As UInt16
        Dim Flag As Boolean
        Dim Trial As Byte

        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWritePic功能码" & FunNum & "起始地址" & vbTab & StartAddr & "长度" & DataLeng & "内容" & ByteNum)
        ReDim SData(0)
        Trial = 3

        FrameOffset = 0
        On Error GoTo fault
        ' Com_Hold stays True until fault.
        Com_Hold = True

        '发送数据
        indexSub = 48
        If startProgressBar <> -1 Then
            ' This is the number of 48-byte frames, at least 1. It is computed once, because later
            ' frames jump back to ReWriteAll, below this point. Example: 100 bytes give 3 frames.
            FrameCount = IIf(DataLeng <= indexSub, 1, Math.Ceiling(DataLeng / indexSub))
        End If

ReWriteAll:
        ' Over USB the address byte is again the YzCode counter, advanced once per frame. Serial
        ' frames use the Addr argument.
        If USB_Com Then
            If YzCode = 255 Then
                YzCode = 0
            End If
            YzCode += 1
            Addr = YzCode
        End If

        ' FrameLen is 48 for every frame except the last, which takes the remainder: DataLeng 100
        ' gives frames of 48, 48 and 4.
        If DataLeng > indexSub Then
            FrameLen = indexSub
        Else
            FrameLen = DataLeng
        End If

ReWriteHalf:
        Flag = False

        If Com_Err Then GoTo fault

        ' A function 9 read request is 10 bytes: address, function, 4 address bytes, a 2-byte
        ' length, then the CRC low and high bytes.
        If FunNum = 9 Then
            ReDim SData(9)
            SData(0) = Addr
            SData(1) = FunNum
            ' The address is sent big-endian in four bytes, and FrameOffset is the byte offset of the
            ' current frame.
            SData(2) = (StartAddr + FrameOffset) \ &H1000000
            ' Example: StartAddr &H10000 with FrameOffset 48 gives address bytes 00 01 00 30.
            SData(3) = ((StartAddr + FrameOffset) \ &H10000) And &HFF&
            SData(4) = (((StartAddr + FrameOffset) \ &H100) And &HFF&)
            SData(5) = (((StartAddr + FrameOffset)) And &HFF&)
            SData(6) = (FrameLen) \ 256
            SData(7) = (FrameLen) And &HFF

            CRCH = 255
            CRCL = 255
            For indexData = 0 To 7
                Calc_CRC(SData(indexData))
            Next
            SData(8) = CRCL
            SData(9) = CRCH
        ElseIf FunNum = 10 Then
            ' ByteNum must hold at least 2 × (FrameOffset + FrameLen) hex characters. A shorter
            ' string, or a pair that is not hex, throws, and On Error sends the call to fault.
            ReDim SData(8 + FrameLen)
            SData(0) = Addr
            SData(1) = FunNum
            SData(2) = (StartAddr + FrameOffset) \ &H1000000
            SData(3) = ((StartAddr + FrameOffset) \ &H10000) And &HFF&
            SData(4) = (((StartAddr + FrameOffset) \ &H100) And &HFF&)
            SData(5) = (((StartAddr + FrameOffset)) And &HFF&)
            ' The byte count is a single byte here, so FrameLen must stay below 256. The 48-byte frame
            ' limit keeps it well inside that.
            SData(6) = FrameLen

            If FrameLen = 0 Then
                SData(7) = CByte("&h" + ByteNum.Substring(2 * FrameOffset, 2))
            ElseIf FrameLen >= 1 Then
                For indexData = 0 To FrameLen - 1
                    ' Payload bytes are taken from the hex string at character 2 × (FrameOffset + index).
                    ' The frame at FrameOffset = 48 starts at character 96.
                    SData(7 + indexData) = CByte("&h" + ByteNum.Substring(2 * indexData + FrameOffset * 2, 2))
                Next
            End If

            CRCH = 255
            CRCL = 255
            ' The CRC covers the 7 header bytes plus FrameLen payload bytes, so a 48-byte frame is 57
            ' bytes long.
            For indexData = 0 To 8 + FrameLen - 2
                Calc_CRC(SData(indexData))
            Next

            SData(7 + FrameLen) = CRCL
            SData(8 + FrameLen) = CRCH
        End If

        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWritePic发送数据" & vbTab & ByteArray2HexString(SData))
        If USB_Com Then
            ' Unlike ReadWriteData, a failed USB write is not repeated here; the whole call ends
            ' at fault.
            If WriteReport(SData) = 0 Then
                GoTo fault
            End If
        Else
            COM.WriteTimeout = 1000
            COM.ReadTimeout = 2000
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()
            COM.Write(SData, 0, SData.Length)
        End If

        ' Expected reply sizes are 10 bytes for function 9 and 9 bytes for function 10. The buffer
        ' is reallocated and zeroed before the wait.
        If FunNum = 9 Then
            ReDim SData(9)
        ElseIf FunNum = 10 Then
            ReDim SData(8)
        End If

        Tmr_Rxd_Flag = False
        Tmr_Rxd.Interval = 1000
        Tmr_Rxd.Enabled = True
        If USB_Com Then
            Do While Not Tmr_Rxd_Flag
                'USB
                If ReadReport(SData) Then Exit Do
                If Tmr_Rxd_Flag Then Exit Do
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False
        Else
            Do While Not Tmr_Rxd_Flag
                '串口
                If COM.BytesToRead = SData.Length Then Exit Do
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False

            If COM.BytesToRead = SData.Length Then
                COM.Read(SData, 0, SData.Length)
            End If
        End If

        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData收到数据" & vbTab & ByteArray2HexString(SData))
        CRCH = 255
        CRCL = 255

        For indexData = 0 To SData.Length - 3
            Calc_CRC(SData(indexData))
            Application.DoEvents()
        Next

        ' A function 10 frame is accepted without comparing the reply CRC, so it counts as done
        ' once the wait ends. A function 9 reply must match the CRC computed over all but its last
        ' two bytes.
        If FunNum = 10 Or (SData(SData.Length - 2) = CRCL And SData(SData.Length - 1) = CRCH) Then
            Flag = True
        End If

        If Flag = False Then
            ' Trial is a Byte starting at 3, so each frame is sent at most three times.
            Trial -= 1
            If Trial > 0 Then
                GoTo ReWriteHalf
            Else
                GoTo fault
            End If
        End If

        If startProgressBar <> -1 Then
            ' Example: with start 0, end 90 and 3 frames, the bar shows 0 + Floor(2 × 90 / 3) = 60
            ' after the frame at FrameOffset = 48.
            NorleNix.Common.ProgressBar.Value = startProgressBar + Math.Floor(CUShort(FrameOffset \ indexSub + 1) * (endProgressBar - startProgressBar) / FrameCount)
        End If

        ' Trial is reset for each new frame, so the retry budget applies per frame, not per call.
        If DataLeng > indexSub Then
            FrameOffset = FrameOffset + indexSub
            DataLeng = DataLeng - indexSub
            Trial = 3
            GoTo ReWriteAll
        End If

fault:
        If Not Flag Then
            ComData_Err = True
        Else
            ComData_Err = False
        End If
        Com_Hold = False
        Return Flag
    End Function
    ''' <summary>
    ''' Returns the entry at Index from the array for the current Language, using English for any
    ''' language other than the two Chinese settings. Index is checked only against Str_C, and a
    ''' value past its end returns "******". The return value is untyped (Object).
    ''' </summary>
    Public Function GetDisplayStr(ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String, ByVal Index As Integer)
        If Index > Str_C.Length - 1 Then
            Return "******"
        Else
            If Language = _Language.简体中文 Then
                Return Str_C(Index)
            ElseIf Language = _Language.繁体中文 Then
                Return Str_TW(Index)
            Else
                Return Str_E(Index)
            End If
        End If
    End Function
    ''' <summary>
    ''' Tests bit N1 (taken modulo 16) of BitData(N). A set bit shows Pic with the LED亮 image. A
    ''' clear bit with IsShow sets Green_Ulight without touching Visible, so a PictureBox hidden
    ''' earlier stays hidden. A clear bit without IsShow hides Pic.
    ''' </summary>
    Public Sub SetLed(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox, Optional ByVal IsShow As Boolean = False)
        If BitState(BitData(N), N1) Then
            Pic.Visible = True
            Pic.Image = My.Resources.LED亮
        ElseIf IsShow = True Then
            Pic.Image = My.Resources.Green_Ulight
        Else
            Pic.Visible = False
        End If
    End Sub
    '输入端口
    Public Sub SetInput(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox)
        If BitState(BitData(N), N1) Then
            Pic.Image = My.Resources.开关_合
        Else
            Pic.Image = My.Resources.开关_断
        End If
    End Sub
    ''' <summary>
    ''' Example: Data &amp;H0005 with D 2 (or 18, since D is taken modulo 16) is True, and D 1 is
    ''' False.
    ''' </summary>
    Public Function BitState(ByVal Data As UInt16, ByVal D As UInt16) As Boolean
        Return IIf(((Data >> (D Mod 16)) And &H1&) = &H1&, True, False)
    End Function

#Region "定时器"
    ''' <summary>
    ''' Shared receive timer for all exchanges. Each exchange sets Interval and enables it before
    ''' waiting and disables it afterwards.
    ''' </summary>
    Public WithEvents Tmr_Rxd As New Timers.Timer
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a pool thread. The handler only sets Tmr_Rxd_Flag and
    ''' stops the timer, and the wait loops poll that flag, so each wait ends after one Interval.
    ''' </summary>
    Public Sub Tmr_Rxd_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr_Rxd.Elapsed
        Tmr_Rxd_Flag = True
        Tmr_Rxd.Enabled = False
    End Sub
#End Region

    ''' <summary>
    ''' Each entry names one bit of a status word in an event record, so entry order must follow bit
    ''' order. ReadEventlog maps bits 0..13 of the warning word to Warn_C/Warn_E, bits 0..15 of the
    ''' protection word to Protect_C/Protect_E, and bits 0..7 of the fault word to Fault_C/Fault_E.
    ''' </summary>
    Public Warn_C() As String = {"单体过充", "单体过放", "总体过充", "总体过放", "充电过流", "放电过流", "充电过温", "放电过温", _
                                 "充电低温", "放电低温", "环境过温", "环境低温", "MOS过温", "电量低", "", ""}
    ''' <summary>
    ''' Warn_TW, Protect_TW and Fault_TW each hold two empty strings, and ReadEventlog does not read
    ''' them.
    ''' </summary>
    Public Warn_TW() As String = {"", ""}
    Public Warn_E() As String = {"Cell OverVolt", "Cell UnderVolt", "Pack OverVolt", "Pack UnderVolt", "CHG OverCurrent", "DSG OverCurrent", "CHG OverTemp", "DSG OverTemp", _
                                 "CHG UnderTemp", "DSG UnderTemp", "ENV OverTemp", "ENV UnderTemp", "MOS OverTemp", "SOC Low", "", ""}
    Public Protect_C() As String = {"单体过充", "单体过放", "总体过充", "总体过放", "充电过流", "放电过流", "短路", "充电器高压", _
                                    "充电器反接", "充电过温", "放电过温", "充电低温", "放电低温", "MOS过温", "环境过温", "环境低温"}
    Public Protect_TW() As String = {"", ""}
    Public Protect_E() As String = {"Cell OverVolt", "Cell UnderVolt", "Pack OverVolt", "Pack UnderVolt", "CHG OverCurrent", "DSG OverCurrent", "SCP", "Charger OverVolt", _
                                    "Charger Inversed", "CHG OverTemp", "DSG OverTemp", "CHG UnderTemp", "DSG UnderTemp", "MOS OverTemp", "ENV OverTemp", "ENV UnderTemp"}
    Public Fault_C() As String = {"充电MOS故障", "放电MOS故障", "NTC故障", "电芯故障", "电流采样故障", "限流电路故障", "MOS管温度传感器故障", "环境温度传感器故障", _
                                  "", "", "", "", "", "", "", ""}
    Public Fault_TW() As String = {"", ""}
    Public Fault_E() As String = {"CHG MOS Fault", "DSG MOS Fault", "NTC Fault", "Cell Fault", "Sampling Fault", "CCB Fault", "MOS Temp. Sensor Failure", "Environment Temp. Sensor Failure", _
                                  "", "", "", "", "", "", "", ""}

#Region "操作面板的信息列表"
    ''' <summary>
    ''' Returns the text for inftxt from info_Text_C, info_Text_TW or info_Text_E according to
    ''' Language, with English for any other setting.
    ''' </summary>
    Public Function Info(ByVal inftxt As info_Text) As String
        If Language = _Language.简体中文 Then
            Return info_Text_C(inftxt)
        ElseIf Language = _Language.繁体中文 Then
            Return info_Text_TW(inftxt)
        Else
            Return info_Text_E(inftxt)
        End If
    End Function
#End Region

    ''' <summary>
    ''' Clears Combo first, so repeated calls replace the items rather than append to them.
    ''' </summary>
    Public Sub AddComboItem(ByRef Combo As ComboBox, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String)
        Combo.Items.Clear()
        If NorleNix.Common.Language = _Language.简体中文 Then
            Combo.Items.AddRange(Str_C)
        ElseIf NorleNix.Common.Language = _Language.繁体中文 Then
            Combo.Items.AddRange(Str_TW)
        Else
            Combo.Items.AddRange(Str_E)
        End If
    End Sub
    ''' <summary>
    ''' Formats Sec × multiple as s, min, h and d parts. multiple may be fractional, and fractions
    ''' survive in the seconds part. Examples: 59 gives "59s", 125 gives "2min 5s", 120 gives "2min
    ''' ", and Sec 123 with multiple 0.5 gives "1min 1.5s".
    ''' </summary>
    Public Function DisTime(ByVal Sec As UInt32, Optional ByVal multiple As Decimal = 1) As String
        Dim ScaledSec As Decimal = multiple * Sec
        If ScaledSec < 60 Then
            Return (ScaledSec) & "s"
        ElseIf ScaledSec < 3600 Then
            If ScaledSec Mod 60 = 0 Then
                Return Int(ScaledSec) \ 60 & "min "
            Else
                Return Int(ScaledSec) \ 60 & "min " & (ScaledSec Mod 60) & "s"
            End If
        ElseIf ScaledSec < 86400 Then
            ' Within a day, zero minutes are left out: 3600 gives "1h ", 3605 gives "1h 5s", and
            ' 3725 gives "1h 2min 5s".
            If Int(ScaledSec Mod 3600) \ 60 = 0 Then
                If ScaledSec Mod 3600 Mod 60 = 0 Then
                    Return Int(ScaledSec) \ 3600 & "h "
                Else
                    Return Int(ScaledSec) \ 3600 & "h " & (ScaledSec Mod 3600) Mod 60 & "s"
                End If
            Else
                If ScaledSec Mod 3600 Mod 60 = 0 Then
                    Return Int(ScaledSec) \ 3600 & "h " & Int(ScaledSec Mod 3600) \ 60 & "min "
                Else
                    Return Int(ScaledSec) \ 3600 & "h " & Int(ScaledSec Mod 3600) \ 60 & "min " & (ScaledSec Mod 3600) Mod 60 & "s"
                End If

            End If
        Else
            ' Past a day every unit is printed, even zeros: 86400 gives "1d 0h 0min 0s", and 90061
            ' gives "1d 1h 1min 1s".
            Return Int(ScaledSec) \ 86400 & "d " & Int(ScaledSec Mod 86400) \ 3600 & "h " & Int(ScaledSec Mod 86400 Mod 3600) \ 60 & "min " & ScaledSec Mod 86400 Mod 3600 Mod 60 & "s"
        End If
    End Function

    ''' <summary>
    ''' Reads register EventAddr (the valid record count, then the total count). It then fetches each
    ''' record with function 20 and stores the formatted fields in EventRecord. It returns True on
    ''' completion or user cancel and False on a failed read.
    ''' </summary>
    Public Function ReadEventlog() As Boolean
        Dim Flag As Boolean = False
        ' EventAddr holds two registers: InData(0) is the count of valid records and InData(1) the
        ' total. Only the valid count drives the loop and HistotyTotalNum.
        If Not ReadWriteData(ModAddr, 3, EventAddr, 2) Then
            Flag = False
        Else
            Dim EventValid, EventTotalNum As Int16
            EventValid = InData(0)
            EventTotalNum = InData(1)
            HistotyTotalNum = EventValid
            ' With no valid records, EventRecord is reset to one default entry and the read counts
            ' as a success.
            If EventValid = 0 Then
                ReDim EventRecord(0)
                Flag = True
            Else
                Dim ProgressStep, Progress As Double
                Dim bitIndex As Int16
                ' ProgressStep spreads 0..100 over the records, so 4 records move the bar by 25
                ' per record.
                ProgressStep = 100 / EventValid
                ReDim EventRecord(EventValid - 1)

                Try
                    For i As Int16 = 1 To EventValid
                        ' Function &H14 (20) fetches record i with HorB 1 and 46 registers.
                        ' ReadWriteDataHistory places them in InData(0..45) before the fields
                        ' below are read.
                        If Not ReadWriteDataHistory(ModAddr, &H14, &H1, i, 0, 46) Then
                            Flag = False
                            GoTo End1
                        End If
                        Progress += ProgressStep
                        NorleNix.Common.ProgressBar.Value = Progress
                        EventRecord(i - 1).Eventtype = InData(0)
                        ' Date and time fields pack two values per register, low byte first and
                        ' high byte second, and Right(..., 2) keeps two digits. Example: InData(3)
                        ' = &H1E0A gives minute "10" and second "30".
                        EventRecord(i - 1).EventYear = "20" & Right(Format(InData(1) Mod 256, "00"), 2)
                        EventRecord(i - 1).EventMonth = Right(Format(InData(1) >> 8, "00"), 2)
                        EventRecord(i - 1).EventDay = Right(Format(InData(2) Mod 256, "00"), 2)
                        EventRecord(i - 1).EventHour = Right(Format(InData(2) >> 8, "00"), 2)
                        EventRecord(i - 1).EventMinute = Right(Format(InData(3) Mod 256, "00"), 2)
                        EventRecord(i - 1).EventSecond = Right(Format(InData(3) >> 8, "00"), 2)

                        ' Each set bit appends the matching name plus a space. If no bit is set,
                        ' the field stores "无" for Simplified Chinese or "NONE" otherwise. Only
                        ' bits 0..13 of the warning word are checked.
                        Dim bitNames As String = ""
                        If Language = _Language.简体中文 Then
                            For bitIndex = 0 To 13
                                If BitDataN(InData(4), bitIndex) Then
                                    bitNames += Warn_C(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventWarn1 = IIf(bitNames.Length > 0, bitNames, "无")
                            EventRecord(i - 1).EventWarn2 = ""
                            bitNames = ""
                            For bitIndex = 0 To 15
                                If BitDataN(InData(6), bitIndex) Then
                                    bitNames += Protect_C(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventProtect1 = IIf(bitNames.Length > 0, bitNames, "无")
                            EventRecord(i - 1).EventProtect2 = ""
                            bitNames = ""
                            For bitIndex = 0 To 7
                                If BitDataN(InData(8), bitIndex) Then
                                    bitNames += Fault_C(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventFault1 = IIf(bitNames.Length > 0, bitNames, "无")
                        ElseIf Language = _Language.繁体中文 Then
                        Else
                            For bitIndex = 0 To 13
                                If BitDataN(InData(4), bitIndex) Then
                                    bitNames += Warn_E(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventWarn1 = IIf(bitNames.Length > 0, bitNames, "NONE")
                            EventRecord(i - 1).EventWarn2 = ""
                            bitNames = ""
                            For bitIndex = 0 To 15
                                If BitDataN(InData(6), bitIndex) Then
                                    bitNames += Protect_E(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventProtect1 = IIf(bitNames.Length > 0, bitNames, "NONE")
                            EventRecord(i - 1).EventProtect2 = ""
                            bitNames = ""
                            For bitIndex = 0 To 7
                                If BitDataN(InData(8), bitIndex) Then
                                    bitNames += Fault_E(bitIndex) + " "
                                End If
                            Next
                            EventRecord(i - 1).EventFault1 = IIf(bitNames.Length > 0, bitNames, "NONE")
                        End If

                        ' Scaling examples: InData(9) 5123 gives "51.23V". Current goes through
                        ' Cint16, so &HFF9C gives "-1.00A". SOC and SOH are in tenths, and
                        ' capacities are in hundredths.
                        EventRecord(i - 1).EventVolt = Format(InData(9) / 100, "0.00") & "V"
                        EventRecord(i - 1).EventCurrent = Format(NorleNix.Common.Cint16(InData(10)) / 100, "0.00") & "A"
                        EventRecord(i - 1).EventSOC = Format(InData(11) / 10, "0.0") & "%"
                        EventRecord(i - 1).EventSOH = Format(InData(12) / 10, "0.0") & "%"
                        EventRecord(i - 1).EventLeft = Format(InData(13) / 100, "0.00") & "Ah"
                        EventRecord(i - 1).EventTotal = Format(InData(14) / 100, "0.00") & "Ah"
                        EventRecord(i - 1).EventLoop = InData(15)
                        EventRecord(i - 1).EventMaxV = InData(16) & "mV"
                        EventRecord(i - 1).EventMinV = InData(17) & "mV"
                        EventRecord(i - 1).EventMaxNum = InData(18)
                        EventRecord(i - 1).EventMinNum = InData(19)

                        ' Temperatures use GetMonitorValue with one decimal, so 253 shows "25.3℃",
                        ' and &H7FFF/&H7FFE show "++++"/"####".
                        EventRecord(i - 1).EventMaxT = NorleNix.Common.GetMonitorValue(InData(20), 1) & "℃"
                        EventRecord(i - 1).EventMinT = NorleNix.Common.GetMonitorValue(InData(21), 1) & "℃"
                        EventRecord(i - 1).EventMaxTNum = InData(22)
                        EventRecord(i - 1).EventMinTNum = InData(23)
                        '单体电压
                        EventRecord(i - 1).EventV1 = InData(24) & "mV"
                        EventRecord(i - 1).EventV2 = InData(25) & "mV"
                        EventRecord(i - 1).EventV3 = InData(26) & "mV"
                        EventRecord(i - 1).EventV4 = InData(27) & "mV"
                        EventRecord(i - 1).EventV5 = InData(28) & "mV"
                        EventRecord(i - 1).EventV6 = InData(29) & "mV"
                        EventRecord(i - 1).EventV7 = InData(30) & "mV"
                        EventRecord(i - 1).EventV8 = InData(31) & "mV"
                        EventRecord(i - 1).EventV9 = InData(32) & "mV"
                        EventRecord(i - 1).EventV10 = InData(33) & "mV"
                        EventRecord(i - 1).EventV11 = InData(34) & "mV"
                        EventRecord(i - 1).EventV12 = InData(35) & "mV"
                        EventRecord(i - 1).EventV13 = InData(36) & "mV"
                        EventRecord(i - 1).EventV14 = InData(37) & "mV"
                        EventRecord(i - 1).EventV15 = InData(38) & "mV"
                        EventRecord(i - 1).EventV16 = InData(39) & "mV"
                        '温度传感器
                        EventRecord(i - 1).EventTemp1 = NorleNix.Common.GetMonitorValue(InData(40), 1) & "℃"
                        EventRecord(i - 1).EventTemp2 = NorleNix.Common.GetMonitorValue(InData(41), 1) & "℃"
                        EventRecord(i - 1).EventTemp3 = NorleNix.Common.GetMonitorValue(InData(42), 1) & "℃"
                        EventRecord(i - 1).EventTemp4 = NorleNix.Common.GetMonitorValue(InData(43), 1) & "℃"
                        EventRecord(i - 1).EventMOSTemp = NorleNix.Common.GetMonitorValue(InData(44), 1) & "℃"
                        EventRecord(i - 1).EventETemp = NorleNix.Common.GetMonitorValue(InData(45), 1) & "℃"
                        ' ReadEventOne fires once the record is complete, and ReadHistotyNum then
                        ' holds how many records are filled.
                        RaiseEvent ReadEventOne()
                        ReadHistotyNum = i
                        ' CancelFlag is polled after each record. A cancel still raises
                        ' ReadOverEvent, clears the flag, and returns True with the records read
                        ' so far.
                        If NorleNix.Common.CancelFlag Then
                            RaiseEvent ReadOverEvent()
                            CancelFlag = False
                            Flag = True
                            GoTo End1
                        End If

                        ' ComCmd.ReadEventLog is checked after each record. When it is False, the
                        ' loop stops and the call returns False without raising ReadOverEvent.
                        If Not ComCmd.ReadEventLog Then
                            Flag = False
                            GoTo End1
                        End If
                    Next
                    RaiseEvent ReadOverEvent()
                    Flag = True
' Exceptions inside the loop are caught and discarded, so the call returns whatever Flag held at
' that moment: False unless the loop had finished or been cancelled.
End1:
                Catch ex As Exception

                End Try

            End If

        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Variant of ReadWriteData for function 20. The 11-byte request carries HorB, a record Index,
    ''' a register start and a count, and the reply has a 4-byte header. The default 46 registers
    ''' give a 98-byte reply (4 header bytes, 92 data bytes, 2 CRC bytes), stored in InData(0..45).
    ''' It makes up to three attempts with a 2000 ms reply wait, and sets ComData_Err on failure.
    ''' </summary>
    Public Function ReadWriteDataHistory(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal HorB As UInt16, ByVal Index As UInt16, Optional ByVal StartAddr As Integer = 0, Optional ByVal DataLeng As UInt16 = 46, Optional ByVal ByteNum As UInt16 = 0) As Boolean
        NorleNix.Common.debugPrint("#############880 波特率" & COM.BaudRate & "停止位" & COM.StopBits)
        Dim SData() As Byte
        Dim ByteNo, X, ReadLen, StartAddrTemp, MaxLen As UInt16
        Dim Flag As Boolean
        Dim Trial As Short = 3
        Dim Indexs As Byte = 4

        NorleNix.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData功能码" & FunNum & "起始地址" & vbTab & StartAddr & "长度" & DataLeng)

        ByteNo = 0

        On Error GoTo fault
        Com_Hold = True

ReWriteAll:
        If USB_Com Then
            MaxLen = 93
            If YzCode = 255 Then
                YzCode = 0
            End If
            YzCode += 1
            Addr = YzCode
        Else
            MaxLen = 120
        End If

        ' ReadLen always equals DataLeng here, so the request is never split.
        ReadLen = DataLeng

ReWriteHalf:
        Flag = False

        If Com_Err Then
            GoTo fault
        End If

        ' Only function 20 derives ByteNum. For any other code with ByteNum 0, the request is sent
        ' and the call returns False without waiting.
        If ByteNum = 0 Then
            If FunNum = 20 Then
                ByteNum = ReadLen * 2 + 6
                ByteNo = ReadLen * 2
                Indexs = 4
            End If
        End If

        ' Example: HorB 1, Index 3, StartAddr 0 and ReadLen 46 give bytes 2..8 = 01 00 03 00 00 00
        ' 2E.
        ReDim SData(10)
        SData(0) = Addr
        SData(1) = FunNum
        SData(2) = HorB
        SData(3) = (Index + StartAddrTemp) \ 256
        SData(4) = (Index + StartAddrTemp) And &HFF
        SData(5) = (StartAddr + StartAddrTemp) \ 256
        SData(6) = (StartAddr + StartAddrTemp) And &HFF
        SData(7) = (ReadLen) \ 256
        SData(8) = (ReadLen) And &HFF

        CRCH = 255
        CRCL = 255

        Calc_CRC(SData(0))
        Calc_CRC(SData(1))
        Calc_CRC(SData(2))
        Calc_CRC(SData(3))
        Calc_CRC(SData(4))
        Calc_CRC(SData(5))
        Calc_CRC(SData(6))
        Calc_CRC(SData(7))
        Calc_CRC(SData(8))
        SData(9) = CRCL
        SData(10) = CRCH

        If USB_Com Then
            'USB
            If WriteReport(SData) = 0 Then
                ''第二遍再发数据
                Thread.Sleep(5)
                If WriteReport(SData) = 0 Then
                    GoTo fault
                End If
            End If
        Else
            '串口
            COM.WriteTimeout = 1000
            COM.ReadTimeout = 2000
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()
            COM.Write(SData, 0, 11)
        End If

        If ByteNum = 0 Then
            Return Flag
        End If

        ReDim SData(ByteNum - 1)

        Tmr_Rxd_Flag = False
        Tmr_Rxd.Interval = 2000
        Tmr_Rxd.Enabled = True
        If USB_Com Then
            Do While Not Tmr_Rxd_Flag
                'USB
                If ReadReport(SData) Then
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False
        Else
            Do While Not Tmr_Rxd_Flag
                '串口
                If COM.BytesToRead = ByteNum Then Exit Do
                Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False

            If COM.BytesToRead = ByteNum Then
                COM.Read(SData, 0, ByteNum)
            End If
        End If

        CRCH = 255
        CRCL = 255
        For X = 0 To ByteNum - 3
            Calc_CRC(SData(X))
            Application.DoEvents()
        Next

        ' For 46 registers ByteNo is 92, so InData is resized to upper bound 45.
        ReDim Preserve Define_HP16S100.InData(ByteNo / 2 - 1 + StartAddrTemp)

        If SData(ByteNum - 2) = CRCL And SData(ByteNum - 1) = CRCH Then
            If FunNum = 1 Then
                For X = 0 To ByteNo - 1
                    Define_HP16S100.RealTimeData(X) = SData(X + Indexs)
                Next
            Else
                For X = 0 To ByteNo - 1 Step 2
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = SData(X + Indexs)
                    Define_HP16S100.InData(X \ 2 + StartAddrTemp) = CUShort(Define_HP16S100.InData(X \ 2 + StartAddrTemp) << 8) + SData(X + Indexs + 1)
                Next
            End If
            Flag = True
        End If

        If Flag = False Then
            Trial -= 1
            If Trial > 0 Then GoTo ReWriteHalf
        End If

        If DataLeng > MaxLen Then
            If FunNum <> 1 And FunNum <> 5 And FunNum <> 6 Then
                StartAddrTemp = StartAddrTemp + MaxLen
                DataLeng = DataLeng - MaxLen
                ByteNum = 0
                GoTo ReWriteAll
            End If
        End If

fault:
        If Flag = False Then
            ComData_Err = True
            debugConnectionPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ComData_Err = True", False)
        Else
            ComData_Err = False
        End If

        Com_Hold = False

        Return Flag
    End Function

    ''' <summary>
    ''' Returns one of three strings by Language, with English for any setting other than the two
    ''' Chinese ones.
    ''' </summary>
    Private Function GetString(ByVal str_C As String, ByVal str_TW As String, ByVal str_E As String) As String
        If Language = _Language.简体中文 Then
            Return str_C
        ElseIf Language = _Language.繁体中文 Then
            Return str_TW
        Else
            Return str_E
        End If
    End Function

    ''' <summary>
    ''' Writes 0 to register EventAddr with function 6 at address 0; over USB the address is replaced by
    ''' the counter. Clear_Event is raised only after a valid reply.
    ''' </summary>
    Public Function ClearEvent() As Boolean
        If Not ReadWriteData(&H0, 6, EventAddr, 0, 0) Then Return False
        RaiseEvent Clear_Event()
        Return True
    End Function
    ''' <summary>
    ''' Reads one register at Mod_Enum_HP16S100.Addr_Config_Module into ContrPassword. A value equal
    ''' to SoftPassword skips the dialog. Otherwise the InPW dialog's DialogResult decides between
    ''' 密码正确 and 密码错误.
    ''' </summary>
    Public Function ReadModulePassword() As ReadPWResult
        If Not ReadWriteData(ModAddr, &H3, Mod_Enum_HP16S100.Addr_Config_Module, &H1, 0) Then
            Return ReadPWResult.通讯失败
        End If
        ContrPassword = InData(0)
        If ContrPassword <> SoftPassword Then
            Dim INPWForm As InPW = New InPW
            If INPWForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return ReadPWResult.密码正确
            Else
                Return ReadPWResult.密码错误
            End If
        Else
            Return ReadPWResult.密码正确
        End If
    End Function

    ''' <summary>
    ''' Trims the late-bound sender's Text so its byte count in Encoding.Default is at most MaxByte,
    ''' then puts the caret back at its old SelectionStart. The search grows a prefix one character
    ''' at a time, starting from MaxByte / 2 characters. The first prefix of exactly MaxByte bytes
    ''' is kept; if a prefix overshoots, it is kept minus its last character. Example: MaxByte 16
    ''' with ten 2-byte characters keeps eight.
    ''' </summary>
    Public Sub ChkTxtMaxByte(ByVal sender As Object, Optional ByVal MaxByte As Integer = 16)
        Dim CurPos As Integer
        Dim TextLen, TxtLen1 As Integer
        If System.Text.Encoding.Default.GetBytes(sender.Text).Length > MaxByte Then
            CurPos = sender.SelectionStart
            TextLen = Int(MaxByte / 2)
            For n As Integer = TextLen To MaxByte
                TxtLen1 = System.Text.Encoding.Default.GetBytes(Left(sender.Text, TextLen)).Length
                If TxtLen1 = MaxByte Then
                    sender.Text = Left(sender.Text, TextLen)
                    sender.SelectionStart = CurPos
                    Exit For
                ElseIf TxtLen1 > MaxByte Then
                    sender.Text = Left(sender.Text, TextLen - 1)
                    sender.SelectionStart = CurPos
                    Exit For
                End If
                TextLen += 1
            Next
        End If
    End Sub

    '获数字
    Public Function GetsNumber(ByVal str As String)
        Dim s As Integer
        Dim LenTxt As Integer = Len(str)
        For i As Integer = 1 To LenTxt
            Dim Ss As String = Mid(str, i, 1)
            If Asc(Ss) <= &H39 And Asc(Ss) >= &H30 Then
                s = s & Val(Ss)
            End If
        Next
        Return s
    End Function
    ''' <summary>
    ''' Reinterprets a 16-bit register as two's complement: &amp;H8000 gives -32768, &amp;HFFFF
    ''' gives -1, and values below &amp;H8000 are unchanged.
    ''' </summary>
    Public Function Cint16(ByVal Data As UInt16) As Int16
        If Data >= &H8000& Then
            Return CInt(Data) - 65536
        Else
            Return CInt(Data)
        End If
    End Function
    ''' <summary>
    ''' Formats a signed 16-bit reading with Point decimals (1 to 3; any other value gives the plain
    ''' integer). &amp;H7FFF and &amp;H7FFE show as "++++" and "####" unless OnlyValue is set.
    ''' Example: &amp;HFF38 with Point 1 gives "-20.0".
    ''' </summary>
    Public Function GetMonitorValue(ByVal monitorValue As UInt16, Optional ByVal Point As Integer = -1, Optional ByVal OnlyValue As Boolean = False) As String
        If monitorValue = &H7FFF And Not OnlyValue Then
            Return "++++"
        ElseIf monitorValue = &H7FFE And Not OnlyValue Then
            Return "####"
        ElseIf Point = 1 Then
            Return Format(Cint16(monitorValue) / 10, "0.0")
        ElseIf Point = 2 Then
            Return Format(Cint16(monitorValue) / 100, "0.00")
        ElseIf Point = 3 Then
            Return Format(Cint16(monitorValue) / 1000, "0.000")
        Else
            Return Cint16(monitorValue)
        End If

    End Function

    ''' <summary>
    ''' Uses the same markers as GetMonitorValue, but takes an Integer and passes it through Cint16
    ''' before scaling, so 65436 with Point 2 gives "-1.00".
    ''' </summary>
    Public Function GetMonitorValueU(ByVal monitorValue As Integer, Optional ByVal Point As Integer = -1, Optional ByVal OnlyValue As Boolean = False) As String
        If monitorValue = &H7FFF And Not OnlyValue Then
            Return "++++"
        ElseIf monitorValue = &H7FFE And Not OnlyValue Then
            Return "####"
        Else
            monitorValue = Cint16(monitorValue)
            If Point = 1 Then
                Return Format(monitorValue / 10, "0.0")
            ElseIf Point = 2 Then
                Return Format(monitorValue / 100, "0.00")
            ElseIf Point = 3 Then
                Return Format(monitorValue / 1000, "0.000")
            Else
                Return monitorValue
            End If
        End If
    End Function

    ''' <summary>
    ''' Unsigned variant with no sign conversion, so 65436 with Point 1 gives "6543.6".
    ''' </summary>
    Public Function GetMonitorValueUC(ByVal monitorValue As UInt16, Optional ByVal Point As Integer = -1, Optional ByVal OnlyValue As Boolean = False) As String
        If monitorValue = &H7FFF And Not OnlyValue Then
            Return "++++"
        ElseIf monitorValue = &H7FFE And Not OnlyValue Then
            Return "####"
        Else
            If Point = 1 Then
                Return Format(monitorValue / 10, "0.0")
            ElseIf Point = 2 Then
                Return Format(monitorValue / 100, "0.00")
            ElseIf Point = 3 Then
                Return Format(monitorValue / 1000, "0.000")
            Else
                Return monitorValue
            End If

        End If
    End Function
    ''' <summary>
    ''' Flag 1 returns the unscaled signed value with " °C". Otherwise it gives Celsius and
    ''' Fahrenheit, with Fahrenheit as 32 + value × 1.8 formatted to whole degrees: 25 gives "25°C ,
    ''' 77°F". The "++++" and "####" markers are repeated in place of both units.
    ''' </summary>
    Public Function GetTempValue(ByVal TempValue As UInt16, Optional ByVal Flag As Byte = 0) As String
        If Flag = 1 Then
            Return GetMonitorValue(TempValue, , ) & " °C"
        Else
            If GetMonitorValue(TempValue, , ) = "++++" Or GetMonitorValue(TempValue, , ) = "####" Then
                Return GetMonitorValue(TempValue, , ) & "°C , " & GetMonitorValue(TempValue, , ) & "°F"
            Else
                Return GetMonitorValue(TempValue, , ) & "°C , " & Format(32 + Cint16(TempValue) * 1.8, "###") & "°F"
            End If
        End If
    End Function

    ''' <summary>
    ''' Flag 1 returns the unscaled signed value in kPa. Otherwise it adds bar (kPa / 100) and psi
    ''' (kPa × 0.145), with two decimals, or one when ShortFlag is set. Example: 200 gives "200kPa ,
    ''' 2.00 bar , 29.00 psi", or "2.0 bar , 29.0 psi" in the short form.
    ''' </summary>
    Public Function GetPressValue(ByVal PressValue As UInt16, Optional ByVal Flag As Byte = 0, Optional ByVal ShortFlag As Boolean = False) As String
        If Flag = 1 Then
            Return GetMonitorValue(PressValue) & " kPa"
        Else
            If GetMonitorValue(PressValue) = "++++" Or GetMonitorValue(PressValue) = "####" Then
                Return GetMonitorValue(PressValue) & "kPa , " & GetMonitorValue(PressValue) & " bar , " & GetMonitorValue(PressValue) & " psi"
            Else
                If ShortFlag Then
                    Return GetMonitorValue(PressValue) & "kPa , " & Format(Cint16(PressValue) / 100, "0.0") & " bar , " & Format(Cint16(PressValue) * 0.145, "0.0") & " psi"
                Else
                    Return GetMonitorValue(PressValue) & "kPa , " & Format(Cint16(PressValue) / 100, "0.00") & " bar , " & Format(Cint16(PressValue) * 0.145, "0.00") & " psi"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Joins two registers, high word first, into a 32-bit signed value: H16 1 and L16 2 give
    ''' 65538, and H16 &amp;HFFFF with L16 &amp;HFFFF gives -1. Integer.MaxValue and MaxValue - 1
    ''' show as "++++" and "####" unless OnlyValue is set.
    ''' </summary>
    Public Function CU16toInt32(ByVal H16 As UInt16, ByVal L16 As UInt16, Optional ByVal OnlyValue As Boolean = False) As String
        If (CInt(H16) << 16) + L16 = Integer.MaxValue And Not OnlyValue Then
            Return "++++"
        ElseIf (CInt(H16) << 16) + L16 = Integer.MaxValue - 1 And Not OnlyValue Then
            Return "####"
        Else
            Return (CInt(H16) << 16) + L16
        End If
    End Function
    ''' <summary>
    ''' Inverse of Cint16: -1 gives 65535, -32768 gives 32768, and non-negative values are
    ''' unchanged.
    ''' </summary>
    Public Function Cuint16(ByVal Data As Int16) As UInt16
        If Data < 0 Then
            Return 65536 + Data
        Else
            Return Data
        End If
    End Function
    ''' <summary>
    ''' Long form of Cuint16: -1 gives 65535, 0..65535 stay as they are.
    ''' </summary>
    Public Function CUuint16(ByVal Data As Long) As UInt16
        If Data < 0 Then
            Return 65536 + Data
        Else
            Return Data
        End If
    End Function
    Public Sub SetCombobox_DroplistWidth(ByVal Com As ComboBox)
        'This function sets ComboBox's .DropDownWidth so that the box will be
        '   wide enough to display the longest string in ComboBox's .Items collection.

        Dim wMax As Int16 = Com.DropDownWidth
        Dim wDiff As Int16 = 0
        Dim strtmp As String

        Dim NewFont As Font = Com.Font
        Dim g As Graphics = Com.CreateGraphics
        ' The vertical scroll bar width is added to every measured item only when the list holds
        ' more than MaxDropDownItems, because only then does the drop-down show a scroll bar.
        Dim scrollBarWidth As Int32 = IIf(Com.Items.Count > Com.MaxDropDownItems, _
                                  SystemInformation.VerticalScrollBarWidth, 0)

        Try
            'Iterate through each Item in ComboBox to find the widest string.
            For Each itm As Object In Com.Items
                ' Assigning an Object to String converts the item. An item that cannot be
                ' converted throws, and the Catch applies the widest width found so far. wMax
                ' starts at the current DropDownWidth, so the width only grows.
                strtmp = itm
                ' Not string -> do nothing
                If Not strtmp Is Nothing Then

                    wDiff = g.MeasureString(strtmp.ToString.Trim, NewFont).Width + scrollBarWidth
                    If wMax < wDiff Then wMax = wDiff
                End If
            Next
            Com.DropDownWidth = wMax

        Catch ex As Exception
            Com.DropDownWidth = wMax
        End Try
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same test as BitState, with d1 masked to 0..15. ReadEventlog uses it on the status words.
    ''' </summary>
    Public Function BitDataN(ByVal D As UInt16, ByVal d1 As UInt16) As Boolean
        Return IIf(((D >> (d1 And 15)) And 1) = 1, True, False)
    End Function

    ''' <summary>
    ''' Shows the closed switch image when bit bit1 of Bit is set, and the open one otherwise.
    ''' </summary>
    Public Sub DigitalDisplayN(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.开关_合
        Else
            Pbox.Image = My.Resources.开关_断
        End If
    End Sub
    ''' <summary>
    ''' Shows LED亮 when bit bit1 of Bit is set, and Green_Ulight otherwise, without changing
    ''' visibility.
    ''' </summary>
    Public Sub LedDisplayN1(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.LED亮
        Else
            Pbox.Image = My.Resources.Green_Ulight
        End If
    End Sub

#Region "信息输出"
    ''' <summary>
    ''' debugFlag gates ordinary messages, debugLogFile gates writing them to Log.txt, and
    ''' debugException gates the exception path.
    ''' </summary>
    Public debugFlag As Boolean = True
    Public debugLogFile As Boolean = True
    Public debugException As Boolean = True

    ''' <summary>
    ''' Exception messages, with debugException on, skip the debugFlag check. Both files sit in the
    ''' all-users application data folder. Error.txt is created when missing; Log.txt is only
    ''' appended to when it already exists.
    ''' </summary>
    Public Sub debugPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        Dim logFilePath As String = ""
        Dim errorFilePath As String = ""
        ' The paths are built only when a file may be written. Otherwise they stay empty, and the
        ' code exits before using them.
        If exceptionFlag Or debugLogFile Then
            logFilePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData + "\Log.txt"
            errorFilePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData + "\Error.txt"
        End If

        If exceptionFlag And debugException Then
            System.Diagnostics.Debug.Print(msg)
            Try
                '如果Error.txt文件大于0.5MB，则复制至“Error”名称加当前时间的文件
                If File.Exists(errorFilePath) AndAlso FileLen(errorFilePath) > 512 * 1024 Then
                    ' The copy is named after the full file name plus a yyyyMMddHHmmss stamp and
                    ' ".txt", and the original is then truncated to empty by File.Create.
                    FileCopy(errorFilePath, errorFilePath + Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                    File.Create(errorFilePath).Close()
                End If
                ' AppendAllText creates Error.txt when it is missing, so this file needs no Exists
                ' check before the append.
                File.AppendAllText(errorFilePath, msg + vbCrLf)

                If File.Exists(logFilePath) Then
                    '如果Log.txt文件大于0.5MB，则复制至“Log”名称加当前时间的文件
                    If FileLen(logFilePath) > 512 * 1024 Then
                        FileCopy(logFilePath, logFilePath + Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                        File.Create(logFilePath).Close()
                    End If
                    File.AppendAllText(logFilePath, msg + vbCrLf)
                End If
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        If Not debugFlag Then Exit Sub

        System.Diagnostics.Debug.Print(msg)
        If Not debugLogFile Then Exit Sub
        Try
            ' Log.txt is never created here; ordinary messages reach it only once the file exists.
            If File.Exists(logFilePath) Then

                '如果Log.txt文件大于0.5MB，则复制至“Log”名称加当前时间的文件
                If FileLen(logFilePath) > 512 * 1024 Then
                    FileCopy(logFilePath, logFilePath + Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                    File.Create(logFilePath).Close()
                End If
                File.AppendAllText(logFilePath, msg + vbCrLf)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits preceded by a space: {1, &amp;HAB} gives " 01
    ''' AB". Nothing or an empty array gives "".
    ''' </summary>
    Public Function ByteArray2HexString(ByVal data() As Byte) As String
        Dim strHex As String = ""
        Dim strHexFor As String = ""
        If Not data Is Nothing AndAlso data.Length > 0 Then

            For Each bytedata As Byte In data
                strHexFor = Hex(bytedata)
                If strHexFor.Length = 1 Then
                    strHexFor = "0" + strHexFor
                End If
                strHex = strHex + " " + strHexFor
            Next
        End If
        Return strHex
    End Function
#End Region


End Module
