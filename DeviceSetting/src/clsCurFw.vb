' Turns a firmware file into a list of 192-byte packets. MakeFwPacks checks the file's trailer and
' wraps the image in a header holding the command, sizes and a start flag. Create192Pack then cuts
' that buffer into 180-byte slices, each framed with a marker, an index and an XOR checksum from
' MakeSUM. lstFwVer keeps its old packets if the file is missing or rejected.
Imports System.Text

Public Class clsCurFw

    Public lstFwVer As List(Of Byte()) = New List(Of Byte())
    Public Function MakeFwPacks(FwPath As String) As Boolean
        Dim FwByte As Byte()
        If My.Computer.FileSystem.FileExists(FwPath) = True Then
            FwByte = My.Computer.FileSystem.ReadAllBytes(FwPath)

            Dim FileLength As Integer = FwByte.Length
            Dim SpecialFw As Byte = 0
            ' A trailing 'B' is a flag, not firmware: it is left out of the length and sets byte 5
            ' of the header. An empty file makes this read throw instead of returning False.
            If FwByte(FileLength - 1) = Asc("B") Then
                FileLength -= 1
                '特殊軟體啟動
                SpecialFw = 1
            End If

            ' The rest of the file must end with the ASCII bytes TXLPFW. These trailer bytes stay
            ' in the data that is sent.
            If FwByte(FileLength - 1) = Asc("W") AndAlso FwByte(FileLength - 2) = Asc("F") Then
                If FwByte(FileLength - 3) = Asc("P") AndAlso FwByte(FileLength - 4) = Asc("L") AndAlso FwByte(FileLength - 5) = Asc("X") AndAlso FwByte(FileLength - 6) = Asc("T") Then
                Else
                    MsgBox("Firmware format error", MsgBoxStyle.Information, "Firmware update")
                    Return False
                End If
            Else
                MsgBox("Firmware format error", MsgBoxStyle.Information, "Firmware update")
                Return False
            End If

            ' Example: a 1001-byte file ending in B gives FileLength 1000 and CodeSize 1010. Sizes
            ' are written big-endian in bytes 1-4 and 6-9, and the data starts at byte 10.
            Dim CodeSize As Integer = FileLength + 10  '10 = command + fw size + codesize
            Dim FwSize As Integer = FileLength

            Dim bCode As Byte() = BitConverter.GetBytes(CodeSize)
            Dim bFWsize As Byte() = BitConverter.GetBytes(FwSize)

            '回傳資料
            '命令 firmware size code size system
            Dim AllFwPack(CodeSize - 1) As Byte

            '設定命令 = 0x18
            AllFwPack(0) = &H18
            '將code size 放入到fw pack
            Array.Reverse(bCode)
            Array.Copy(bCode, 0, AllFwPack, 1, 4)
            '將為系統啟動資料寫入
            AllFwPack(5) = SpecialFw
            'Fire Ware Size
            Array.Reverse(bFWsize)
            Array.Copy(bFWsize, 0, AllFwPack, 6, 4)
            'Fire Ware Data
            Array.Copy(FwByte, 0, AllFwPack, 10, FileLength)

            '切割為192 的封包
            lstFwVer.Clear()
            lstFwVer = Create192Pack(AllFwPack)
            Return True
        Else
            Return False
        End If
    End Function
    Private Function Create192Pack(bData As Byte()) As List(Of Byte())
        Dim newlst As List(Of Byte()) = New List(Of Byte())
        Dim PackLeng As Integer = 180
        Dim Command As Byte = bData(0)
        Dim DataLength As Integer = bData.Length
        Dim bLength As Byte() = BitConverter.GetBytes(DataLength)
        Array.Reverse(bLength)
        ' This overwrites bytes 1-4 with the buffer length. When called from MakeFwPacks, that is
        ' the same CodeSize already stored there.
        Array.Copy(bLength, 0, bData, 1, bLength.Length)
        Dim PackCount As Integer = DataLength \ PackLeng
        Dim RPackLeng As Integer = DataLength Mod PackLeng
        'remainder

        If RPackLeng = 0 Then
            RPackLeng = PackLeng
            PackCount -= 1
        End If

        Dim MaxCount As Integer = IIf(PackCount > 65535, 65535, PackCount)

        For i As Integer = 0 To PackCount
            Dim SetPack(191) As Byte
            SetPack(0) = Asc("T")
            SetPack(1) = Asc("L")
            SetPack(2) = Asc("X")
            SetPack(3) = Asc("P")
            SetPack(4) = 0
            SetPack(5) = Command
            SetPack(6) = 0
            ' Bytes 7-8 hold the index and bytes 9-10 the last index, capped at 65535. Above the
            ' cap, indexes stay at MaxCount-1 and only the final packet gets MaxCount.
            If i < MaxCount Then
                SetPack(7) = i \ 256
                SetPack(8) = i Mod 256
            ElseIf i < PackCount Then
                SetPack(7) = (MaxCount - 1) \ 256
                SetPack(8) = (MaxCount - 1) Mod 256
            ElseIf i = PackCount Then
                SetPack(7) = MaxCount \ 256
                SetPack(8) = MaxCount Mod 256
            End If

            SetPack(9) = MaxCount \ 256
            SetPack(10) = MaxCount Mod 256
            If i = PackCount Then PackLeng = RPackLeng

            Array.Copy(bData, i * 180, SetPack, 12, PackLeng)
            ' Zero padding after a short last slice does not change the XOR.
            SetPack(11) = MakeSUM(SetPack, 12)
            newlst.Add(SetPack)
        Next
        Return newlst
    End Function

    Private Function MakeSUM(InPack As Byte(), StIndex As Integer) As Byte
        Dim SumByte As Byte = 0
        For i As Integer = StIndex To InPack.Length - 1
            SumByte = SumByte Xor InPack(i)
        Next
        Return SumByte
    End Function
End Class
