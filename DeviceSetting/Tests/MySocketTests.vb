Imports System.Net
Imports System.Net.Sockets
Imports DeviceStandIn
Imports DeviceSetting.Tests.DeviceFixture

<Collection("Devices")>
Public Class MySocketTests
    Private fx As DeviceFixture

    Public Sub New(ByVal fixture As DeviceFixture)
        fx = fixture
        StandIn.ResetAll()
    End Sub

    <Fact>
    Public Sub Query_FillsEveryColumn_AndReloadRebuilds()
        fx.Requery()
        Dim v = Dev(V4)
        Assert.Equal(MySocket.enumTypeID.ValvoviaDC603, v.TypeID)
        Assert.Equal("127.0.0.4", v.IP)
        Assert.Equal(34004, v.PORT)
        Assert.Equal("255.255.0.0", v.SubMask)
        Assert.Equal(4800, CInt(v.Baudrate))
        Assert.True(v.DnsReg)
        Assert.Equal("1.0.3", v.FwVer)
        ' devName and MappinNo are arrays; only their first entries are checked.
        Assert.Equal("Valvo-4", v.devName(0))
        Assert.Equal("V4", v.MappinNo(0))
        Assert.Equal("ValvoSap", v.MtcstSet.SapName)
        Assert.Equal(V4, v.MtcstSet.Mac)
        Assert.True(v.UpdateIsNew)
        Assert.True(Dev(H5).IsLock)
        Assert.Equal(2, Dev(H5).ChCount)
        ' M2 starts with a static address (timeout 0), and S3 with the gateway 127.0.0.254.
        Assert.Equal(0, Dev(M2).DhcpTimeOut)
        Assert.Equal("127.0.0.254", Dev(S3).StaticGateway)

        ' ClearBuffer empties the shared dicCurDevice. The closing Requery fills it again for the
        ' next test.
        fx.Sock.ClearBuffer()
        Assert.Empty(MySocket.dicCurDevice)
        fx.Requery()
    End Sub

    <Fact>
    Public Sub Modify_StaticThenDhcp_MaskDnsAccountBaudrate()
        fx.Requery()
        With fx.Sock
            ' The order is unlock, mask, lock carrying the new address, then the address itself.
            ' Nothing is read back until the Requery below.
            .LockDevice(S3, MySocket.enumLockFunc.Disable)
            .FnSubMask(S3, "255.255.0.0", MySocket.EnumFuncCode.Set)
            ' The Enable call carries the same address, port, DHCP timeout 0 and gateway that
            ' SetDevice sends next.
            .LockDevice(S3, "127.0.0.13", 34013, 0, "127.0.0.1", MySocket.enumLockFunc.Enable)
            .SetDevice(S3, "127.0.0.13", 34013, 0, "127.0.0.1")
            .SetDNSRegister(True, S3)
            .SetUidPwd(S3, "user2", "pass2")
            ' The baud rate change goes to V4 and is read back below through Dev(V4).
            .FnBaudrate(V4, 2400, MySocket.EnumFuncCode.Set)
        End With
        fx.Requery()
        Dim s = Dev(S3)
        Assert.Equal("127.0.0.13", s.IP)
        Assert.Equal("127.0.0.13", s.StaticIP)
        Assert.Equal(34013, s.PORT)
        Assert.Equal("127.0.0.1", s.StaticGateway)
        Assert.Equal(0, s.DhcpTimeOut)
        Assert.True(s.IsLock)
        Assert.Equal("255.255.0.0", s.SubMask)
        Assert.True(s.DnsReg)
        Assert.Equal(2400, CInt(Dev(V4).Baudrate))
        ' The account is not part of the query answers, so it is read from the StandIn device
        ' directly.
        Assert.Equal("user2", StandIn.Find(S3).Uid)
        Assert.Equal("pass2", StandIn.Find(S3).Pwd)

        fx.Sock.LockDevice(S3, MySocket.enumLockFunc.Disable)
        fx.Sock.SetDevice(S3, "127.0.0.13", 34013, 30, "127.0.0.1")
        fx.Requery()
        Assert.Equal("127.0.0.3", Dev(S3).IP)
        Assert.Equal(30, Dev(S3).DhcpTimeOut)
        Assert.False(Dev(S3).IsLock)
    End Sub

    <Fact>
    Public Sub Reset_PutsBackTheDevicesValues()
        ' Mask and address are changed first, so that the reset has something to put back.
        fx.Sock.FnSubMask(U6, "255.0.0.0", MySocket.EnumFuncCode.Set)
        fx.Sock.SetDevice(U6, "127.0.0.16", 34016, 0, "127.0.0.1")
        fx.Requery()
        Assert.Equal("127.0.0.16", Dev(U6).IP)
        fx.Sock.DeviceReset(U6)
        fx.Requery()
        Assert.Equal("127.0.0.6", Dev(U6).IP)
        Assert.Equal(34006, Dev(U6).PORT)
        Assert.Equal("255.255.255.0", Dev(U6).SubMask)
    End Sub

    ''' <summary>frmFix's sequences: consecutive addresses, then Lock only and Unlock only.</summary>
    <Fact>
    Public Sub Fix_ConsecutiveAddresses_LockOnly_UnlockOnly()
        Dim macs() As String = {S3, V4, U6}
        For i As Integer = 0 To 2
            ' The addresses run one per MAC in array order: for i = 0 it is "127.0.0." & 21, so S3
            ' gets .21, V4 .22 and U6 .23.
            fx.Sock.LockDevice(macs(i), MySocket.enumLockFunc.Lock)
            fx.Sock.FnSubMask(macs(i), "255.255.255.0", MySocket.EnumFuncCode.Set)
            fx.Sock.LockDevice(macs(i), "127.0.0." & (21 + i), 34000, 0, "127.0.0.1", MySocket.enumLockFunc.Unlock)
            fx.Sock.SetDevice(macs(i), "127.0.0." & (21 + i), 34000, 0, "127.0.0.1")
        Next
        fx.Requery()
        Assert.Equal({"127.0.0.21", "127.0.0.22", "127.0.0.23"}, macs.Select(Function(m) Dev(m).IP).ToArray)
        ' Every device reads as locked after this sequence, despite the Unlock flag on the address
        ' call.
        Assert.True(macs.All(Function(m) Dev(m).IsLock))

        ' Unlock only: Lock, then the address with a DHCP timeout of 30.
        For Each m As String In macs
            fx.Sock.LockDevice(m, MySocket.enumLockFunc.Lock)
            ' StaticIP from the last query is sent again, so only the lock flag and the DHCP
            ' timeout change.
            fx.Sock.LockDevice(m, Dev(m).StaticIP, 34000, 30, "127.0.0.1", MySocket.enumLockFunc.Lock)
            fx.Sock.SetDevice(m, Dev(m).StaticIP, 34000, 30, "127.0.0.1")
        Next
        fx.Requery()
        ' Lock together with a DHCP timeout of 30 leaves each device unlocked.
        Assert.True(macs.All(Function(m) Not Dev(m).IsLock AndAlso Dev(m).DhcpTimeOut = 30))

        ' Lock only ends with None, which leaves the lock as the address set it.
        fx.Sock.LockDevice(S3, MySocket.enumLockFunc.Lock)
        fx.Sock.LockDevice(S3, "127.0.0.21", 34000, 0, "127.0.0.1", MySocket.enumLockFunc.Unlock)
        fx.Sock.SetDevice(S3, "127.0.0.21", 34000, 0, "127.0.0.1")
        fx.Sock.LockDevice(S3, MySocket.enumLockFunc.None)
        fx.Requery()
        Assert.True(Dev(S3).IsLock)
    End Sub

    <Fact>
    Public Sub Multicast_SetMtCastSetting()
        Dim m As MySocket.stMtcstData
        ' stMtcstData is declared without New, so it is a value type. Its fields are set on this
        ' local copy and then sent whole.
        m.Mac = H5 : m.UnicastPort = 6000 : m.Enable = False : m.JoinIP = "239.1.2.3"
        m.VideoPort = 6001 : m.SapName = "NewSap" : m.FPS = 12
        fx.Sock.SetMtCastSetting(m)
        fx.Requery()
        Dim r = Dev(H5).MtcstSet
        Assert.Equal(H5, r.Mac)
        Assert.Equal(6000, CInt(r.UnicastPort))
        Assert.False(r.Enable)
        Assert.Equal("239.1.2.3", r.JoinIP)
        Assert.Equal(6001, CInt(r.VideoPort))
        Assert.Equal("NewSap", r.SapName)
        Assert.Equal(12, CInt(r.FPS))
    End Sub

    <Fact>
    Public Sub UnknownMac_ShortAndForeignPackets_ChangeNothing()
        fx.Requery()
        fx.Sock.SetDevice("0040A2FFFFFF", "127.0.0.99", 34099, 0, "127.0.0.1")
        Using u As New UdpClient()
            Dim ep As New IPEndPoint(IPAddress.Loopback, MySocket.HostPort)
            ' An answer for a MAC no alive answer introduced, a short one and a foreign one.
            Dim unknown(17) As Byte
            unknown(0) = &H23 : unknown(1) = &HC9 : unknown(2) = 2 : unknown(7) = 2
            unknown(8) = &HAA : unknown(14) = 1
            u.Send(unknown, unknown.Length, ep)
            ' This packet is 16 bytes, shorter than the 18-byte packet above.
            u.Send(New Byte() {&H23, &HC8, 2, 0, 0, 0, 0, 1, 127, 0, 0, 9, 0, 0, 0, &H40}, 16, ep)
            ' This packet is 20 bytes and differs from the one before in its first byte.
            u.Send(New Byte() {&H24, &HC8, 2, 0, 0, 0, 0, 1, 127, 0, 0, 9, 0, 0, 0, &H40, &HA2, 0, 0, 9}, 20, ep)
        End Using
        ' Packets are handled asynchronously, so the test waits half a second before checking that
        ' there are still five devices.
        Threading.Thread.Sleep(500)
        Assert.Equal(5, MySocket.dicCurDevice.Count)
        Assert.True(StandIn.Devices.All(Function(d) d.IP <> "127.0.0.99"))
        fx.Requery()
    End Sub

    <Fact>
    Public Sub DebugLog_AckWritesOnlyAnswers()
        ' The debug log goes to Log\_Debug.Log beside the program. Deleting it first means the
        ' text read below comes only from this query.
        Dim logFile As String = IO.Path.Combine(Application.StartupPath, "Log", "_Debug.Log")
        If IO.File.Exists(logFile) Then IO.File.Delete(logFile)
        DeviceSetting.clsDebugLog.EnabledDebugLog = True
        ' Ack limits the log to answers. Both settings are shared statics, so Finally turns
        ' logging off again and sets Both back.
        DeviceSetting.clsDebugLog.myDirCmd = DeviceSetting.clsDebugLog.enumDirCmd.Ack
        Try
            fx.Requery()
        Finally
            DeviceSetting.clsDebugLog.EnabledDebugLog = False
            DeviceSetting.clsDebugLog.myDirCmd = DeviceSetting.clsDebugLog.enumDirCmd.Both
        End Try
        Dim text As String = IO.File.ReadAllText(logFile)
        ' Each expected line names one kind of answer, with the values the devices give after
        ' ResetAll.
        Assert.Contains("Response Alive Ex, TYPE:ValvoviaDC603, IP:127.0.0.4, PORT:34004, MAC:0040A2000004", text)
        Assert.Contains("Response IPPort, MAC:0040A2000003, IP:127.0.0.3, PORT:34003, DhcpTimOut:30, DefGateWay:127.0.0.254", text)
        Assert.Contains("Response SubMask, MAC:0040A2000004, SubMask:255.255.0.0", text)
        Assert.Contains("Response IP Lock State, MAC:0040A2000005, LOCK:True", text)
    End Sub
End Class
