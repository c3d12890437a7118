Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation

Namespace Global
    ''' <summary>
    ''' Finds the devices by UDP broadcast and sends them their settings. Every packet starts with
    ''' &amp;H23, the command, the reason (1 asks, 2 answers, 4 answers for an NVD) and a four-byte
    ''' reason id; the commands that clsDebugLog.Cmd2Txt decodes keep the layout it reads. Replies are
    ''' kept in dicCurDevice, where flags tell frmMain what changed.
    ''' </summary>
    Public Class MySocket
        Implements IDisposable

        ''' <summary>Port the devices listen on.</summary>
        Public Const DevicePort As Integer = 10041
        ''' <summary>Port this program listens on for the answers.</summary>
        Public Const HostPort As Integer = 10042

        ''' <summary>
        ''' Byte 2 of every packet; NewPacket always writes ReasonAsk. Parse drops any received
        ''' packet whose byte 2 is neither ReasonAnswer nor ReasonNvdAnswer, so requests from other
        ''' hosts on the port change nothing.
        ''' </summary>
        Public Const ReasonAsk As Byte = 1
        Public Const ReasonAnswer As Byte = 2
        Public Const ReasonNvdAnswer As Byte = 4

        ''' <summary>
        ''' Byte 1 of every packet. The MAC sits at a different offset per command: 7-12 for IPPort,
        ''' Reset, Lock, LockState and the B0-B2 group; 8-13 for SubMask, NameInfo and DnsReg; 14-19
        ''' in an AliveEx answer. FindDevice is always called with the offset that matches the
        ''' command.
        ''' </summary>
        Public Const CmdQuery As Byte = &H0
        Public Const CmdIPPort As Byte = &H1
        Public Const CmdAccount As Byte = &H2
        ''' <summary>
        ''' Parse treats only a CmdAliveEx answer as the one that adds a device to dicCurDevice.
        ''' Every other answer needs an existing entry.
        ''' </summary>
        Public Const CmdAliveEx As Byte = &HC8
        Public Const CmdSubMask As Byte = &HC9
        Public Const CmdLock As Byte = &HAA
        Public Const CmdLockState As Byte = &HAB
        Public Const CmdNameInfo As Byte = &HAC
        Public Const CmdDnsReg As Byte = &HFC
        Public Const CmdReset As Byte = &HFF
        ''' <summary>MAC 7-12, EnumFuncCode 13, rate 14-15.</summary>
        Public Const CmdBaudrate As Byte = &HB0
        ''' <summary>MAC 7-12, EnumFuncCode 13, unicast port 14-15, enable 16, join IP 17-20,
        ''' video port 21-22, FPS 23, SAP name length 24 and its bytes.</summary>
        Public Const CmdMtcst As Byte = &HB1
        ''' <summary>MAC 7-12, EnumFuncCode 13, TCP count 14, TCP image count 15.</summary>
        Public Const CmdTcpCount As Byte = &HB2

        ''' <summary>
        ''' Value of byte 7 in a query, where it is Empty, and in an AliveEx answer. Parse stores
        ''' the byte as it comes, so a value not listed here is kept as a bare number.
        ''' </summary>
        Public Enum enumTypeID As Byte
            Empty = 0
            Monitor = 1
            VideoServer = 2
            ValvoviaDC603 = 3
            ValvoviaDC603G = 4
            HC_FOR_HC70 = 5
            HC_FOR_YP2A_ID_AWARE = 6
            HC_FOR_ENVD_AREC = 7
            HC_FOR_HC80 = 8
            HC_FOR_HC701 = 9
            HC_FOR_IP2SPEAK = 10
            UMT100 = 11
        End Enum

        ''' <summary>
        ''' The second LockDevice sends CByte(func) at byte 26, so the member order fixes the
        ''' numbers on the wire: None 0, Lock 1, Unlock 2, Enable 3, Disable 4, then the last two
        ''' members 5 and 6.
        ''' </summary>
        Public Enum enumLockFunc
            None
            Lock
            Unlock
            Enable
            Disable
            转发器上的所有模块安装的子网掩码为255_255_255_0
            设置网络模块的IP地址
        End Enum

        ''' <summary>
        ''' Set writes and Get reads. The byte goes at 13 for the B0-B2 commands, at 7 for SubMask
        ''' and at 14 for DnsReg.
        ''' </summary>
        Public Enum EnumFuncCode As Byte
            [Set] = 0
            [Get] = 1
            Response = 2
        End Enum

        ''' <summary>
        ''' Mirrors the CmdMtcst fields. SetMtCastSetting sends one of these, and Parse builds a
        ''' fresh one from each answer, taking Mac from the device entry.
        ''' </summary>
        Public Structure stMtcstData
            Public Mac As String
            Public UnicastPort As UShort
            Public Enable As Boolean
            Public JoinIP As String
            Public VideoPort As UShort
            Public SapName As String
            Public FPS As Byte
        End Structure

        ''' <summary>
        ''' One device as its replies describe it. The receive thread sets an Update flag when that
        ''' part is new or changed; frmMain.UpdateUI shows it and clears the flag.
        ''' </summary>
        Public Class clsNewDevice
            ''' <summary>
            ''' The key: twelve uppercase hex digits without separators, as BitConverter.ToString
            ''' gives them with the dashes removed. MacToBytes accepts this form, so a key can be
            ''' passed straight back to the send methods.
            ''' </summary>
            Public Mac As String
            Public TypeID As enumTypeID
            ''' <summary>
            ''' IP and PORT come from bytes 8-11 and 12-13 of each AliveEx answer. They are
            ''' overwritten on every answer.
            ''' </summary>
            Public IP As String = ""
            Public PORT As Integer
            ''' <summary>
            ''' Filled only by a CmdIPPort answer. The addresses there are read low byte first,
            ''' matching SetDevice.
            ''' </summary>
            Public StaticIP As String = ""
            Public StaticGateway As String = ""
            Public DhcpTimeOut As Integer
            Public DnsReg As Boolean
            ''' <summary>
            ''' Both arrays start with one empty entry, so index 0 exists before any NameInfo
            ''' answer. ParseNameInfo replaces them with ChCount entries each.
            ''' </summary>
            Public devName() As String = {""}
            Public MappinNo() As String = {""}
            Public FwVer As String = ""
            ''' <summary>
            ''' Counts the AliveEx answers for this MAC, the first one included.
            ''' </summary>
            Public ResponseCount As Integer
            Public Baudrate As UShort
            ''' <summary>
            ''' Shown until a SubMask answer replaces it.
            ''' </summary>
            Public SubMask As String = "255.255.255.0"
            Public MtcstSet As stMtcstData
            Public IsLock As Boolean
            ''' <summary>
            ''' Never below 1, because ParseNameInfo treats a channel count of 0 as 1.
            ''' </summary>
            Public ChCount As Integer = 1
            Public TcpCount As Integer
            Public TcpImageCount As Integer

            ''' <summary>
            ''' Only the first AliveEx answer for a MAC sets UpdateIsNew. Later AliveEx answers, and
            ''' IPPort and DnsReg answers, set UpdateFindDev instead.
            ''' </summary>
            Public UpdateIsNew As Boolean
            Public UpdateFindDev As Boolean
            Public UpdateIsLock As Boolean
            Public UpdateSubMask As Boolean
            Public UpdateBaudrate As Boolean
            Public UpdateName As Boolean
            Public UpdateMtcstSet As Boolean
            Public UpdateTcpCount As Boolean
        End Class

        ''' <summary>
        ''' Shared, so every instance and the UI see one table keyed by MAC. Each lookup, add and
        ''' clear here is done under SyncLock on the dictionary itself.
        ''' </summary>
        Public Shared dicCurDevice As New Dictionary(Of String, clsNewDevice)

        Private _udp As UdpClient
        Private _rxThread As Threading.Thread
        Private _cmsMgr As DeviceSetting.clsCmsUdpMgr
        Private _log As New DeviceSetting.clsDebugLog
        Private _target As IPEndPoint
        ''' <summary>
        ''' NewPacket increments this before use, so the first packet carries 1. It is written by
        ''' BitConverter into bytes 3-6.
        ''' </summary>
        Private _reasonId As Integer = 0
        ''' <summary>
        ''' Starts at MinValue so that the first non-forced SendQuery is always sent.
        ''' </summary>
        Private _lastQuery As DateTime = DateTime.MinValue

        Public Sub New(ByVal cmsMgr As DeviceSetting.clsCmsUdpMgr)
            _cmsMgr = cmsMgr
            ' Collects every IPv4 unicast address of every interface. No interface is filtered out
            ' by status or type.
            DeviceSetting.basPublic.MyIP = GetMyIPs()
            Dim addr As String = System.Configuration.ConfigurationManager.AppSettings("BroadcastIP")
            If String.IsNullOrEmpty(addr) Then addr = IPAddress.Broadcast.ToString
            _target = New IPEndPoint(IPAddress.Parse(addr), DevicePort)
            _udp = New UdpClient()
            ' Answers arrive on HostPort at any local address. Binding a port already in use
            ' throws SocketException here.
            _udp.Client.Bind(New IPEndPoint(IPAddress.Any, HostPort))
            ' Required to send to a broadcast address. Without it, each Send fails and only a
            ' console line reports it.
            _udp.EnableBroadcast = True
            _rxThread = New Threading.Thread(AddressOf ReceiveLoop)
            ' A background thread, so a blocked Receive does not keep the process alive at exit.
            _rxThread.IsBackground = True
            _rxThread.Start()
        End Sub

        Private Shared Function GetMyIPs() As String()
            Dim lst As New List(Of String)
            For Each ni As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                For Each ua As UnicastIPAddressInformation In ni.GetIPProperties().UnicastAddresses
                    If ua.Address.AddressFamily = AddressFamily.InterNetwork Then lst.Add(ua.Address.ToString)
                Next
            Next
            Return lst.ToArray
        End Function

#Region "Send"
        ''' <summary>
        ''' Bytes 0-6 are the header; the command's fields start at 7. Example: if _reasonId was 41,
        ''' this packet gets 42, written as 2A 00 00 00 at bytes 3-6 on a little-endian machine.
        ''' Fields not set afterwards stay zero.
        ''' </summary>
        Private Function NewPacket(ByVal cmd As Byte, ByVal size As Integer) As Byte()
            Dim b(size - 1) As Byte
            b(0) = &H23
            b(1) = cmd
            b(2) = ReasonAsk
            _reasonId += 1
            Array.Copy(BitConverter.GetBytes(_reasonId), 0, b, 3, 4)
            Return b
        End Function

        ''' <summary>
        ''' A failure is only written to the console. The caller is not told and nothing is resent.
        ''' </summary>
        Private Sub Send(ByVal b() As Byte)
            Try
                _udp.Send(b, b.Length, _target)
            Catch ex As Exception
                Console.WriteLine("MySocket.Send {0}", ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Example: "00-11-22-AA-BB-CC" gives {&amp;H00, &amp;H11, &amp;H22, &amp;HAA, &amp;HBB,
        ''' &amp;HCC}. Fewer than twelve hex digits make Substring throw, and a non-hex pair makes
        ''' Convert.ToByte throw.
        ''' </summary>
        Public Shared Function MacToBytes(ByVal mac As String) As Byte()
            Dim s As String = mac.Replace(":", "").Replace("-", "").Trim
            Dim b(5) As Byte
            For i As Integer = 0 To 5
                b(i) = Convert.ToByte(s.Substring(i * 2, 2), 16)
            Next
            Return b
        End Function

        Public Shared Function IpToBytes(ByVal ip As String) As Byte()
            Return IPAddress.Parse(ip.Trim).GetAddressBytes
        End Function

        Private Shared Function IpText(ByVal b() As Byte, ByVal index As Integer, ByVal reversed As Boolean) As String
            If reversed Then Return b(index + 3) & "." & b(index + 2) & "." & b(index + 1) & "." & b(index)
            Return b(index) & "." & b(index + 1) & "." & b(index + 2) & "." & b(index + 3)
        End Function

        ''' <summary>
        ''' Asks every device to answer. Without force a second query within a second is not sent.
        ''' </summary>
        Public Sub SendQuery(ByVal force As Boolean)
            ' Without force, a call 400 ms after the last query returns without sending and
            ' without moving _lastQuery.
            If Not force AndAlso DateTime.Now.Subtract(_lastQuery).TotalMilliseconds < 1000 Then Exit Sub
            _lastQuery = DateTime.Now
            ' The 20-byte query carries type Empty at 7 and this host's MAC at 14-19; bytes 8-13
            ' stay zero. MyMac must parse, or MacToBytes throws before anything is sent.
            Dim b() As Byte = NewPacket(CmdQuery, 20)
            b(7) = enumTypeID.Empty
            Array.Copy(MacToBytes(DeviceSetting.basPublic.MyMac), 0, b, 14, 6)
            Send(b)
        End Sub

        ''' <summary>
        ''' Asks each known device for the settings that the query's answer does not carry.
        ''' </summary>
        Public Sub QryOtherSeting()
            ' The keys are copied under the lock and the requests are sent outside it, so Parse
            ' and ClearBuffer are not held up while sending.
            Dim macs() As String
            SyncLock dicCurDevice
                macs = dicCurDevice.Keys.ToArray
            End SyncLock
            For Each mac As String In macs
                QryOtherSeting(mac)
            Next
        End Sub

        ''' <summary>
        ''' Sends seven Get requests in one burst. Their answers reach Parse on the receive thread
        ''' in whatever order they arrive. Each packet takes a new reason id.
        ''' </summary>
        Private Sub QryOtherSeting(ByVal mac As String)
            Dim bMac() As Byte = MacToBytes(mac)
            Dim b() As Byte = NewPacket(CmdSubMask, 18)
            b(7) = EnumFuncCode.Get
            Array.Copy(bMac, 0, b, 8, 6)
            Send(b)
            ' The LockState request carries only the MAC, at 7-12. The NameInfo request has it at
            ' 8-13 and leaves byte 7 zero.
            b = NewPacket(CmdLockState, 14)
            Array.Copy(bMac, 0, b, 7, 6)
            Send(b)
            b = NewPacket(CmdNameInfo, 14)
            Array.Copy(bMac, 0, b, 8, 6)
            Send(b)
            b = NewPacket(CmdDnsReg, 15)
            Array.Copy(bMac, 0, b, 8, 6)
            b(14) = EnumFuncCode.Get
            Send(b)
            ' These three commands share one 14-byte request layout: MAC at 7-12 and Get at 13.
            For Each cmd As Byte In New Byte() {CmdBaudrate, CmdMtcst, CmdTcpCount}
                b = NewPacket(cmd, 14)
                Array.Copy(bMac, 0, b, 7, 6)
                b(13) = EnumFuncCode.Get
                Send(b)
            Next
        End Sub

        ''' <summary>
        ''' Forgets the known devices, so the next answers rebuild the lists.
        ''' </summary>
        Public Sub ClearBuffer()
            ' Afterwards FindDevice finds nothing, so later answers are dropped until an AliveEx
            ' answer adds the device again. That answer counts as new and sends QryOtherSeting
            ' again.
            SyncLock dicCurDevice
                dicCurDevice.Clear()
            End SyncLock
        End Sub

        Public Sub DeviceReset(ByVal mac As String)
            ' 13 bytes: the header and the MAC only.
            Dim b() As Byte = NewPacket(CmdReset, 13)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            Send(b)
        End Sub

        ''' <summary>
        ''' Byte 13: 0 locks, 1 unlocks, 3 leaves the lock as it is, 5 sets the mask to
        ''' 255.255.255.0.
        ''' </summary>
        Public Sub LockDevice(ByVal mac As String, ByVal func As enumLockFunc)
            ' Case Else covers None and the last member. Both send 3.
            Dim b() As Byte = NewPacket(CmdLock, 14)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            Select Case func
                Case enumLockFunc.Lock, enumLockFunc.Enable : b(13) = 0
                Case enumLockFunc.Unlock, enumLockFunc.Disable : b(13) = 1
                Case enumLockFunc.转发器上的所有模块安装的子网掩码为255_255_255_0 : b(13) = 5
                Case Else : b(13) = 3
            End Select
            Send(b)
        End Sub

        ''' <summary>
        ''' Byte 13 is 2: the address that follows is set and the device stays locked to it when the
        ''' DHCP timeout is 0. Byte 26 carries the caller's function.
        ''' </summary>
        Public Sub LockDevice(ByVal mac As String, ByVal ip As String, ByVal port As Integer, ByVal dhcpTimeOut As Integer, ByVal gateway As String, ByVal func As enumLockFunc)
            ' 27 bytes: 2 at 13, the IP at 14-17 in network order (not reversed as in SetDevice),
            ' port at 18-19, DHCP timeout at 20-21, gateway at 22-25. CUShort throws for a port or
            ' timeout outside 0-65535.
            Dim b() As Byte = NewPacket(CmdLock, 27)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            b(13) = 2
            Array.Copy(IpToBytes(ip), 0, b, 14, 4)
            Array.Copy(BitConverter.GetBytes(CUShort(port)), 0, b, 18, 2)
            Array.Copy(BitConverter.GetBytes(CUShort(dhcpTimeOut)), 0, b, 20, 2)
            Array.Copy(IpToBytes(gateway), 0, b, 22, 4)
            b(26) = CByte(func)
            Send(b)
        End Sub

        ''' <summary>
        ''' The addresses go low byte first, as Cmd2Txt reads them. A DHCP timeout of 0 keeps the
        ''' static address.
        ''' </summary>
        Public Sub SetDevice(ByVal mac As String, ByVal ip As String, ByVal port As Integer, ByVal dhcpTimeOut As Integer, ByVal gateway As String)
            Dim b() As Byte = NewPacket(CmdIPPort, 25)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            Dim bIp() As Byte = IpToBytes(ip) : Array.Reverse(bIp)
            Array.Copy(bIp, 0, b, 13, 4)
            Array.Copy(BitConverter.GetBytes(CUShort(port)), 0, b, 17, 2)
            Array.Copy(BitConverter.GetBytes(CUShort(dhcpTimeOut)), 0, b, 19, 2)
            Dim bGw() As Byte = IpToBytes(gateway) : Array.Reverse(bGw)
            Array.Copy(bGw, 0, b, 21, 4)
            Send(b)
        End Sub

        ''' <summary>
        ''' With Get, bytes 14-17 stay zero and mask is never parsed, so it may be Nothing.
        ''' </summary>
        Public Sub FnSubMask(ByVal mac As String, ByVal mask As String, ByVal code As EnumFuncCode)
            Dim b() As Byte = NewPacket(CmdSubMask, 18)
            b(7) = code
            Array.Copy(MacToBytes(mac), 0, b, 8, 6)
            If code = EnumFuncCode.Set Then Array.Copy(IpToBytes(mask), 0, b, 14, 4)
            Send(b)
        End Sub

        ''' <summary>
        ''' The rate bytes are written even for Get.
        ''' </summary>
        Public Sub FnBaudrate(ByVal mac As String, ByVal rate As UShort, ByVal code As EnumFuncCode)
            Dim b() As Byte = NewPacket(CmdBaudrate, 16)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            b(13) = code
            Array.Copy(BitConverter.GetBytes(rate), 0, b, 14, 2)
            Send(b)
        End Sub

        ''' <summary>Enable at 7 as Cmd2Txt reads it, then the MAC and the EnumFuncCode.</summary>
        Public Sub SetDNSRegister(ByVal enable As Boolean, ByVal mac As String)
            Dim b() As Byte = NewPacket(CmdDnsReg, 15)
            ' IIf returns Object, which is converted to the byte 1 or 0 here.
            b(7) = IIf(enable, 1, 0)
            Array.Copy(MacToBytes(mac), 0, b, 8, 6)
            b(14) = EnumFuncCode.Set
            Send(b)
        End Sub

        ''' <summary>The user as 16 ASCII bytes at 13, as Cmd2Txt reads it, then the password as 32.</summary>
        Public Sub SetUidPwd(ByVal mac As String, ByVal uid As String, ByVal pwd As String)
            ' 61 bytes = 29 + 32. A longer user or password is cut to 16 or 32 bytes, and a
            ' shorter one is padded with zeros. The ASCII encoding turns other characters into
            ' "?".
            Dim b() As Byte = NewPacket(CmdAccount, 61)
            Array.Copy(MacToBytes(mac), 0, b, 7, 6)
            Dim bUid() As Byte = Text.Encoding.ASCII.GetBytes(uid)
            Dim bPwd() As Byte = Text.Encoding.ASCII.GetBytes(pwd)
            Array.Copy(bUid, 0, b, 13, Math.Min(16, bUid.Length))
            Array.Copy(bPwd, 0, b, 29, Math.Min(32, bPwd.Length))
            Send(b)
        End Sub

        Public Sub SetMtCastSetting(ByVal data As stMtcstData)
            ' A Nothing SapName is sent with length 0. Example: "cam1" is 4 bytes, so the packet
            ' is 29 bytes with 4 at byte 24 and the name at 25-28. CByte throws for a name over
            ' 255 bytes, and then nothing is sent.
            Dim sap() As Byte = Text.Encoding.UTF8.GetBytes(If(data.SapName, ""))
            Dim b() As Byte = NewPacket(CmdMtcst, 25 + sap.Length)
            Array.Copy(MacToBytes(data.Mac), 0, b, 7, 6)
            b(13) = EnumFuncCode.Set
            Array.Copy(BitConverter.GetBytes(data.UnicastPort), 0, b, 14, 2)
            b(16) = IIf(data.Enable, 1, 0)
            ' The join address goes in network order. Parse reads it back with IpText not
            ' reversed.
            Array.Copy(IpToBytes(data.JoinIP), 0, b, 17, 4)
            Array.Copy(BitConverter.GetBytes(data.VideoPort), 0, b, 21, 2)
            b(23) = data.FPS
            b(24) = CByte(sap.Length)
            Array.Copy(sap, 0, b, 25, sap.Length)
            Send(b)
        End Sub
#End Region

#Region "Receive"
        ''' <summary>
        ''' _udp is copied into a local, so Dispose can set the field to Nothing without this loop
        ''' using a null. Once Dispose closes the socket, Receive throws and the Nothing field ends
        ''' the loop. While the field is still set, a SocketException just retries.
        ''' </summary>
        Private Sub ReceiveLoop()
            Dim ep As New IPEndPoint(IPAddress.Any, 0)
            Do
                Dim u As UdpClient = _udp
                If u Is Nothing Then Exit Do
                Dim b() As Byte
                Try
                    b = u.Receive(ep)
                Catch ex As Exception When TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is SocketException
                    If _udp Is Nothing Then Exit Do
                    Continue Do
                End Try
                ' Every datagram is logged and relayed before it is parsed, including those Parse
                ' ignores.
                _log.AddLog(b, ep)
                If _cmsMgr IsNot Nothing Then _cmsMgr.Relay(b)
                ' Only these two exception types are caught. A short answer makes BitConverter or
                ' GetString throw an ArgumentException, or an index throw
                ' IndexOutOfRangeException.
                Try
                    Parse(b)
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is IndexOutOfRangeException
                    ' A short or malformed answer is dropped.
                End Try
            Loop
        End Sub

        ''' <summary>
        ''' Builds the key the same way Parse does for AliveEx answers. The entry it returns is then
        ''' changed outside the lock.
        ''' </summary>
        Private Shared Function FindDevice(ByVal b() As Byte, ByVal macIndex As Integer) As clsNewDevice
            Dim mac As String = BitConverter.ToString(b, macIndex, 6).Replace("-", "")
            SyncLock dicCurDevice
                If dicCurDevice.ContainsKey(mac) Then Return dicCurDevice(mac)
            End SyncLock
            Return Nothing
        End Function

        ''' <summary>
        ''' Applies one answer to dicCurDevice. Packets that are not answers, and answers for a MAC
        ''' that no alive answer introduced, change nothing.
        ''' </summary>
        Private Sub Parse(ByVal b() As Byte)
            ' Anything shorter than 14 bytes, or without the &H23 mark, is ignored.
            If b.Length < 14 OrElse b(0) <> &H23 Then Exit Sub
            If b(2) <> ReasonAnswer AndAlso b(2) <> ReasonNvdAnswer Then Exit Sub
            Dim dev As clsNewDevice
            Select Case b(1)
                Case CmdAliveEx
                    ' The MAC is at 14-19 of this answer. Example: 00 11 22 AA BB CC becomes the
                    ' key "001122AABBCC".
                    Dim mac As String = BitConverter.ToString(b, 14, 6).Replace("-", "")
                    Dim isNew As Boolean = False
                    SyncLock dicCurDevice
                        If dicCurDevice.ContainsKey(mac) Then
                            dev = dicCurDevice(mac)
                        Else
                            dev = New clsNewDevice With {.Mac = mac}
                            dev.MtcstSet.Mac = mac
                            dicCurDevice.Add(mac, dev)
                            isNew = True
                        End If
                        ' Overwritten on every alive answer, so a device whose address has changed
                        ' shows the new one after its next answer.
                        dev.TypeID = b(7)
                        dev.IP = IpText(b, 8, False)
                        dev.PORT = BitConverter.ToUInt16(b, 12)
                        dev.ResponseCount += 1
                        If isNew Then dev.UpdateIsNew = True Else dev.UpdateFindDev = True
                    End SyncLock
                    ' The requests go out after the lock is released, on the receive thread, and
                    ' only for a MAC seen for the first time.
                    If isNew Then QryOtherSeting(mac)
                Case CmdIPPort
                    dev = FindDevice(b, 7)
                    If dev Is Nothing Then Exit Sub
                    ' Reversed, matching SetDevice. The port at 17-18 is not read back.
                    dev.StaticIP = IpText(b, 13, True)
                    dev.DhcpTimeOut = BitConverter.ToUInt16(b, 19)
                    dev.StaticGateway = IpText(b, 21, True)
                    dev.UpdateFindDev = True
                Case CmdSubMask
                    dev = FindDevice(b, 8)
                    If dev Is Nothing Then Exit Sub
                    dev.SubMask = IpText(b, 14, False)
                    dev.UpdateSubMask = True
                Case CmdLockState
                    dev = FindDevice(b, 7)
                    If dev Is Nothing Then Exit Sub
                    ' Only a 1 counts as locked; any other value clears IsLock.
                    dev.IsLock = (b(13) = 1)
                    dev.UpdateIsLock = True
                Case CmdDnsReg
                    dev = FindDevice(b, 8)
                    If dev Is Nothing Then Exit Sub
                    ' The enable flag sits at byte 7, as SetDNSRegister sends it.
                    dev.DnsReg = (b(7) = 1)
                    dev.UpdateFindDev = True
                Case CmdNameInfo
                    ParseNameInfo(b)
                Case CmdBaudrate
                    dev = FindDevice(b, 7)
                    If dev Is Nothing Then Exit Sub
                    dev.Baudrate = BitConverter.ToUInt16(b, 14)
                    dev.UpdateBaudrate = True
                Case CmdMtcst
                    dev = FindDevice(b, 7)
                    If dev Is Nothing Then Exit Sub
                    Dim m As stMtcstData
                    m.Mac = dev.Mac
                    m.UnicastPort = BitConverter.ToUInt16(b, 14)
                    m.Enable = (b(16) = 1)
                    m.JoinIP = IpText(b, 17, False)
                    m.VideoPort = BitConverter.ToUInt16(b, 21)
                    m.FPS = b(23)
                    m.SapName = Text.Encoding.UTF8.GetString(b, 25, b(24))
                    dev.MtcstSet = m
                    dev.UpdateMtcstSet = True
                Case CmdTcpCount
                    dev = FindDevice(b, 7)
                    If dev Is Nothing Then Exit Sub
                    ' One byte each, so each count is 0-255.
                    dev.TcpCount = b(14)
                    dev.TcpImageCount = b(15)
                    dev.UpdateTcpCount = True
            End Select
        End Sub

        ''' <summary>
        ''' MAC 8-13, channel count 14, then the firmware version and, per channel, the name and
        ''' the mapping number, each as a length byte and UTF-8 bytes.
        ''' </summary>
        Private Sub ParseNameInfo(ByVal b() As Byte)
            Dim dev As clsNewDevice = FindDevice(b, 8)
            If dev Is Nothing Then Exit Sub
            ' A count of 0 is read as one channel. With 2 the layout is: firmware, name 0, mapping
            ' 0, name 1, mapping 1.
            Dim n As Integer = Math.Max(1, CInt(b(14)))
            Dim pos As Integer = 15
            ' pos is passed ByRef, and each read moves it past its length byte and text. A 3-byte
            ' version moves pos from 15 to 19.
            Dim fw As String = ReadText(b, pos)
            Dim names(n - 1) As String, maps(n - 1) As String
            For i As Integer = 0 To n - 1
                names(i) = ReadText(b, pos)
                maps(i) = ReadText(b, pos)
            Next
            ' All texts are read before any field changes, so a truncated answer throws earlier
            ' and the device keeps its old names.
            dev.ChCount = n
            dev.FwVer = fw
            dev.devName = names
            dev.MappinNo = maps
            dev.UpdateName = True
        End Sub

        ''' <summary>
        ''' Length 0 gives an empty string. A length byte beyond the end throws
        ''' IndexOutOfRangeException, and text running past the end throws an ArgumentException.
        ''' </summary>
        Private Shared Function ReadText(ByVal b() As Byte, ByRef pos As Integer) As String
            Dim len As Integer = b(pos)
            Dim s As String = Text.Encoding.UTF8.GetString(b, pos + 1, len)
            pos += 1 + len
            Return s
        End Function
#End Region

        ''' <summary>
        ''' _udp is set to Nothing before Close, so ReceiveLoop, woken by the close, sees Nothing
        ''' and exits, and a second Dispose does nothing. A later Send throws a
        ''' NullReferenceException, which Send's catch writes to the console.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If _udp IsNot Nothing Then
                Dim u As UdpClient = _udp
                _udp = Nothing
                u.Close()
            End If
        End Sub
    End Class
End Namespace
