''' <summary>
''' Packet layout: bytes 0-3 "TLXP", byte 4 zero, 5 descriptor, 6 stream channel, 7-8 frame number
''' and 9-10 last frame number (both big-endian), 11 XOR of bytes 12-191, then 180 payload bytes.
''' </summary>
Public Class clsTx192Buf
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean = False

    ' 偵測多餘的呼叫
    ''' <summary> Release this class </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' A second call does nothing.
        If Not Me.disposedValue Then
            If disposing Then
                _ms.Dispose()
                _msCmd.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' 加入這個程式碼的目的在正確實作可處置的模式。
    ''' <summary> Release this class </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Dim _ms As IO.MemoryStream = Nothing
    Const _10K As Long = 10240L

    Public Sub New()
        _ms = New IO.MemoryStream()
        _msCmd = New IO.MemoryStream
    End Sub

    ''' <summary>
    ''' Stored in header byte 6.
    ''' </summary>
    Public Enum enumStrmIndex As Byte
        ''' <summary> (0) Channel:0 _ Port:0 </summary>
        Ch_0_0 = &H0
        ''' <summary> (17) Channel:0 _ Port:1 </summary>
        Ch_0_1 = &H11
        ''' <summary> (18) Channel:0 _ Port:2 </summary>
        Ch_0_2 = &H12

        ''' <summary> (32) Channel:1 _ Port:0 </summary>
        Ch_1_0 = &H20
        ''' <summary> (33) Channel:1 _ Port:1 </summary>
        Ch_1_1 = &H21
        ''' <summary> (34) Channel:1 _ Port:2 </summary>
        Ch_1_2 = &H22

        ''' <summary> (48) Channel:2 _ Port:0 </summary>
        Ch_2_0 = &H30
        ''' <summary> (49) Channel:2 _ Port:1 </summary>
        Ch_2_1 = &H31
        ''' <summary> (50) Channel:2 _ Port:2 </summary>
        Ch_2_2 = &H32

        ''' <summary> (64) Channel:3 _ Port:0 </summary>
        Ch_3_0 = &H40
        ''' <summary> (65) Channel:3 _ Port:1 </summary>
        Ch_3_1 = &H41
        ''' <summary> (66) Channel:3 _ Port:2 </summary>
        Ch_3_2 = &H42

        ''' <summary> (80) Channel:4 _ Port:0 </summary>
        Ch_4_0 = &H50
        ''' <summary> (81) Channel:4 _ Port:1 </summary>
        Ch_4_1 = &H51
        ''' <summary> (82) Channel:4 _ Port:2 </summary>
        Ch_4_2 = &H52

        ''' <summary> (96) Channel:5 _ Port:0 </summary>
        Ch_5_0 = &H60
        ''' <summary> (97) Channel:5 _ Port:1 </summary>
        Ch_5_1 = &H61
        ''' <summary> (98) Channel:5 _ Port:2 </summary>
        Ch_5_2 = &H62

        ''' <summary> (112) Channel:6 _ Port:0 </summary>
        Ch_6_0 = &H70
        ''' <summary> (113) Channel:6 _ Port:1 </summary>
        Ch_6_1 = &H71
        ''' <summary> (114) Channel:6 _ Port:2 </summary>
        Ch_6_2 = &H72

        ''' <summary> (128) Channel:7 _ Port:0 </summary>
        Ch_7_0 = &H80
        ''' <summary> (129) Channel:7 _ Port:1 </summary>
        Ch_7_1 = &H81
        ''' <summary> (130) Channel:7 _ Port:2 </summary>
        Ch_7_2 = &H82

        ''' <summary> (144) Channel:8 _ Port:0 </summary>
        Ch_8_0 = &H90
        ''' <summary> (145) Channel:8 _ Port:1 </summary>
        Ch_8_1 = &H91
        ''' <summary> (146) Channel:8 _ Port:2 </summary>
        Ch_8_2 = &H92

        ''' <summary> (160) Channel:9 _ Port:0 </summary>
        Ch_9_0 = &HA0
        ''' <summary> (161) Channel:9 _ Port:1 </summary>
        Ch_9_1 = &HA1
        ''' <summary> (162) Channel:9 _ Port:2 </summary>
        Ch_9_2 = &HA2

        ''' <summary> (176) Channel:10 _ Port:0 </summary>
        Ch_10_0 = &HB0
        ''' <summary> (177) Channel:10 _ Port:1 </summary>
        Ch_10_1 = &HB1
        ''' <summary> (178) Channel:10 _ Port:2 </summary>
        Ch_10_2 = &HB2

        ''' <summary> (192) Channel:11 _ Port:0 </summary>
        Ch_11_0 = &HC0
        ''' <summary> (193) Channel:11 _ Port:1 </summary>
        Ch_11_1 = &HC1
        ''' <summary> (194) Channel:11 _ Port:2 </summary>
        Ch_11_2 = &HC2

        ''' <summary> (208) Channel:12 _ Port:0 </summary>
        Ch_12_0 = &HD0
        ''' <summary> (209) Channel:12 _ Port:1 </summary>
        Ch_12_1 = &HD1
        ''' <summary> (210) Channel:12 _ Port:2 </summary>
        Ch_12_2 = &HD2

        ''' <summary> (224) Channel:13 _ Port:0 </summary>
        Ch_13_0 = &HE0
        ''' <summary> (225) Channel:13 _ Port:1 </summary>
        Ch_13_1 = &HE1
        ''' <summary> (226) Channel:13 _ Port:2 </summary>
        Ch_13_2 = &HE2

        ''' <summary> (240) Channel:14 _ Port:0 </summary>
        Ch_14_0 = &HF0
        ''' <summary> (241) Channel:14 _ Port:1 </summary>
        Ch_14_1 = &HF1
        ''' <summary> (242) Channel:14 _ Port:2 </summary>
        Ch_14_2 = &HF2

        ''' <summary> (16) Channel:15 _ Port:0 </summary>
        Ch_15_0 = &H10
        ''' <summary> (1) Channel:15 _ Port:1 </summary>
        Ch_15_1 = &H1
        ''' <summary> (2) Channel:15 _ Port:2 </summary>
        Ch_15_2 = &H2


    End Enum

    Dim _TLXP(0 To 3) As Byte
    Const _PackLen As Integer = 192
    Const _bT As Byte = Asc("T"c)
    Const _bL As Byte = Asc("L"c)
    Const _bX As Byte = Asc("X"c)
    Const _bP As Byte = Asc("P"c)

    ''' <summary>
    ''' Reused for every packet, and Read192 returns this same array, so its contents change on the
    ''' next read.
    ''' </summary>
    Dim _b192(0 To _PackLen - 1) As Byte

    Dim _LastDescId As Byte = 0

    ''' <summary>
    ''' -1 means the next expected frame is 0.
    ''' </summary>
    Dim _LastFrameNo As Integer = -1

    Dim _msCmd As IO.MemoryStream = Nothing

    ''' <summary>
    ''' Returns the next 192-byte packet starting at a TLXP marker, or Nothing when no whole packet
    ''' is buffered.
    ''' </summary>
    ReadOnly Property Read192() As Byte()
        Get

            If Me.findTLXP() Then '移動到 T L X P開頭的位置   

                Dim npRestByte As Long = _ms.Length - _ReadPos
                If npRestByte >= _PackLen Then
                    _ms.Read(_b192, 0, _PackLen)
                    _ReadPos = _ms.Position

                    Return _b192

                Else
                    Dim bb() As Byte = Nothing
                    ' ReDim bb(n) makes n + 1 elements, so bb takes every byte from the marker to
                    ' the end, e.g. 50 bytes left gives bb(49).
                    Dim nRestBytes As Integer = _ms.Length - _ReadPos - 1

                    If nRestBytes > 0 Then
                        ReDim bb(nRestBytes)
                        _ms.Read(bb, 0, bb.Length)
                    End If
                    ' Moves the partial packet to offset 0 so the buffer does not keep growing.
                    Me.Clear()

                    If Not IsNothing(bb) AndAlso bb.Length > 0 Then
                        _ms.Write(bb, 0, bb.Length)
                    End If

                End If

            End If
            Return Nothing
        End Get
    End Property


    Private Function ChkSum_OK(ByVal InPack() As Byte, ByVal StIndex As Integer) As Boolean
        Dim bSum As Byte = 0
        For i = StIndex To InPack.Length - 1
            bSum = bSum Xor InPack(i)
        Next

        If bSum = InPack(11) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Returns a whole command once its last frame arrives, or Nothing when the buffer runs out,
    ''' leaving an unfinished command in _msCmd for the next call. Packets failing the checksum are
    ''' dropped. IsPackLose is only ever set to True.
    ''' </summary>
    Function GetCmd(ByRef IsPackLose As Boolean) As Byte()
        Do
            Dim bPack() As Byte = Me.Read192()
            If IsNothing(bPack) Then
                Return Nothing
            ElseIf Me.ChkSum_OK(bPack, 12) Then

                Dim ii() As Byte
                ' Frame numbers are big-endian on the wire while BitConverter reads little-endian
                ' here, so the bytes are swapped: 01 02 gives 258.
                ii = New Byte() {bPack(8), bPack(7)}
                Dim usFrameNo As UInt16 = BitConverter.ToUInt16(ii, 0)
                ii = New Byte() {bPack(10), bPack(9)}
                Dim usTotalFramNo As UInt16 = BitConverter.ToUInt16(ii, 0)

                ' A gap only raises the flag, and the packet is still kept below.
                If usFrameNo <> _LastFrameNo + 1 Then
                    Console.WriteLine("@_@ ~~~~~~~~~>> clsTxCam-> OkFrameNo/FailFrameNo=({0}/{1}) OkDescId/CurDescId=({2}/{3})", _LastFrameNo + 1, usFrameNo, _LastDescId, bPack(5))
                    IsPackLose = True
                End If
                _LastDescId = bPack(5)
                _LastFrameNo = usFrameNo


                ' Frame 0 restarts the command and keeps its 12-byte header, while later frames
                ' add only their 180 payload bytes. The command data starts at offset 12 and can
                ' end in zero padding, and payload bytes 1-4 hold its real length.
                If usFrameNo = 0 Then
                    _msCmd.SetLength(0)
                    _msCmd.Write(bPack, 0, _PackLen)
                Else
                    _msCmd.Write(bPack, 12, 180)
                End If

                ' Bytes 9-10 hold the last frame index, not the frame count.
                If usFrameNo = usTotalFramNo Then
                    _LastFrameNo = -1

                    Dim b() As Byte = _msCmd.ToArray
                    Return b

                End If
            End If
        Loop

    End Function


    ''' <summary>
    ''' Drops all unread input but keeps a part-built command in _msCmd.
    ''' </summary>
    Public Sub Clear()

        Try
            _ms.SetLength(0)
            _ReadPos = 0

        Catch ex As Exception

        End Try

    End Sub

    Dim _ReadPos As Long = 0

    ''' <summary>
    ''' Compacts only when every byte has been read and at least 10K consumed, e.g. after 54 packets
    ''' (10368 bytes).
    ''' </summary>
    Public Sub Write(ByVal b() As Byte)

        If _ms.Length = _ReadPos AndAlso _ReadPos >= _10K Then
            Me.Clear()
        End If

        ' findTLXP and Read192 move the stream's Position, so it is put back at the end first and
        ' unread packets stay as they are.
        _ms.Seek(0, IO.SeekOrigin.End)
        _ms.Write(b, 0, b.Length)


    End Sub

    ''' <summary>
    ''' Scans one byte at a time from _ReadPos, and on a match both _ReadPos and Position point at
    ''' the T, so bytes before it are skipped.
    ''' </summary>
    Private Function findTLXP() As Boolean
        Dim nfromPos As Long = _ReadPos

        For i As Long = nfromPos To _ms.Length - 4
            _ms.Position = i
            _ms.Read(_TLXP, 0, 4)

            If _TLXP(0) = _bT AndAlso _TLXP(1) = _bL AndAlso _TLXP(2) = _bX AndAlso _TLXP(3) = _bP Then
                _ms.Position = i
                _ReadPos = i
                Return True
            End If

        Next

        Return False
    End Function


    ''' <summary>
    ''' Must match ChkSum_OK: XOR of every byte from StIndex to the end.
    ''' </summary>
    Public Shared Function MakeSUM(ByVal InPack() As Byte, ByVal StIndex As Integer) As Byte
        Dim bSum As Byte = 0
        For i = StIndex To InPack.Length - 1
            bSum = bSum Xor InPack(i)
        Next
        Return bSum
    End Function


    ''' <summary>
    ''' bData(0) must be the descriptor, and bData(1) to bData(4) are overwritten in the caller's
    ''' array with the total length, so bData needs at least 5 bytes.
    ''' </summary>
    Public Shared Function Create192Pack(ByVal ch As enumStrmIndex, ByVal bData() As Byte) As List(Of Byte())

        Dim res As New List(Of Byte())
        Dim bLen() As Byte

        Dim ChPayload As Integer = _PackLen - 12
        Dim bDescId As Byte = bData(0)

        Dim totalPayloadMount As Integer = bData.Length
        ' Big-endian length, so 400 becomes 00 00 01 90.
        bLen = BitConverter.GetBytes(totalPayloadMount)
        Array.Reverse(bLen)
        Array.Copy(bLen, 0, bData, 1, bLen.Length) '寫入封包總長

        ' cnt ends as the last packet index: 400 bytes gives packets 0-2 with 40 bytes in the
        ' last, and 360 bytes gives packets 0-1, both full.
        Dim cnt As Integer = totalPayloadMount \ ChPayload '計算出實際194長度的封包數
        Dim YuShu As Integer = totalPayloadMount Mod ChPayload

        If 0 = YuShu Then YuShu = ChPayload : cnt -= 1
        ' Frame fields are two bytes, so numbering stops at 65535 and extra middle packets repeat
        ' 65534.
        Dim frameCount As Integer = IIf(cnt > 65535, 65535, cnt)

        For i = 0 To cnt '總共幾包
            ' Each packet gets a fresh zero-filled array, so the unused tail of the last packet is
            ' zero and does not change the XOR.
            Dim reB(0 To _PackLen - 1) As Byte

            reB(0) = _bT : reB(1) = _bL : reB(2) = _bX : reB(3) = _bP

            reB(4) = 0 '來自硬體版本

            reB(5) = bDescId

            reB(6) = ch

            If i < frameCount Then '一般封包
                reB(7) = i \ 256 : reB(8) = i Mod 256

            ElseIf i < cnt Then '循環封包
                reB(7) = (frameCount - 1) \ 256 : reB(8) = (frameCount - 1) Mod 256

            ElseIf i = cnt Then '最後1包
                reB(7) = (frameCount) \ 256 : reB(8) = (frameCount) Mod 256
            End If
            reB(9) = (frameCount) \ 256 : reB(10) = (frameCount) Mod 256

            If i = cnt Then
                ChPayload = YuShu
            End If

            Array.Copy(bData, i * (_PackLen - 12), reB, 12, ChPayload)
            reB(11) = MakeSUM(reB, 12)  'SET CheckSum

            res.Add(reB)

        Next

        Return res

    End Function


End Class
