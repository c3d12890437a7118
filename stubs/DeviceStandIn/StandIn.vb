' Stand-in for the network video devices, which are not here: a plain replacement, not the
' devices' own firmware. It reads devices.txt and, for each device, answers the UDP protocol of
' MySocket on DevicePort, the TLXP TCP protocol of ClassWebCamPlug and clsNVD on the device's own
' 127.0.0.x address and port, and the web CGI on port 80 of that address.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Imitates a set of network video devices for the tests: Main starts it from the file named on the
''' command line, or from devices.txt beside the program, and then sleeps forever, while
''' DeviceFixture calls StandIn.Start directly. Start turns each line that is not blank and does not
''' start with # into a Device from its |-separated fields and opens that device's TLXP and web
''' listeners. It then answers UDP on DevicePort from one background thread. Answer treats command 0
''' as a search that every device answers with its C8 and 01 packets. Other commands find one device
''' by the MAC at offset 7 or 8, change its fields while locked on that Device, and reply with
''' Device.Reply built from the new state. Over TCP, a failed login or any command sent before a
''' good login closes the connection, and TcpCount, FirmwareImages and EEPromWrites count what
''' clients did.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args() As String)
        Dim path As String = If(args.Length > 0, args(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices.txt"))
        StandIn.Start(path)
        Console.WriteLine("Device stand-in: {0} devices on UDP {1}", StandIn.Devices.Count, StandIn.DevicePort)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module

Public Class StandIn
    Public Const DevicePort As Integer = 10041
    Public Shared Devices As New List(Of Device)
    Private Shared _udp As UdpClient

    ''' <summary>Loads the device list and starts every listener; a second call does nothing.</summary>
    Public Shared Sub Start(ByVal path As String)
        If _udp IsNot Nothing Then Exit Sub
        For Each line As String In File.ReadAllLines(path)
            If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
            Dim d As New Device(line.Split("|"c))
            Devices.Add(d)
            d.StartListeners()
        Next
        _udp = New UdpClient()
        _udp.Client.Bind(New IPEndPoint(IPAddress.Any, DevicePort))
        Dim th As New Thread(AddressOf UdpLoop) With {.IsBackground = True}
        th.Start()
    End Sub

    ''' <summary>Puts every device back to the file's values.</summary>
    Public Shared Sub ResetAll()
        For Each d As Device In Devices
            d.Reset()
        Next
    End Sub

    Public Shared Function Find(ByVal mac As String) As Device
        Return Devices.FirstOrDefault(Function(d) d.Mac = mac)
    End Function

    Private Shared Sub UdpLoop()
        Dim ep As New IPEndPoint(IPAddress.Any, 0)
        Do
            Try
                Dim b() As Byte = _udp.Receive(ep)
                If b.Length < 13 OrElse b(0) <> &H23 OrElse b(2) <> 1 Then Continue Do
                For Each reply As Byte() In Answer(b)
                    _udp.Send(reply, reply.Length, ep)
                Next
            Catch ex As ThreadAbortException
                Exit Do
            Catch ex As Exception
                Console.WriteLine("Stand-in UDP: {0}", ex.Message)
            End Try
        Loop
    End Sub

    Private Shared Function MacAt(ByVal b() As Byte, ByVal i As Integer) As String
        Return BitConverter.ToString(b, i, 6).Replace("-", "")
    End Function

    Private Shared Function IpAt(ByVal b() As Byte, ByVal i As Integer, ByVal reversed As Boolean) As String
        If reversed Then Return b(i + 3) & "." & b(i + 2) & "." & b(i + 1) & "." & b(i)
        Return b(i) & "." & b(i + 1) & "." & b(i + 2) & "." & b(i + 3)
    End Function

    ''' <summary>Applies one asking packet and returns the answers.</summary>
    Public Shared Function Answer(ByVal b() As Byte) As List(Of Byte())
        Dim res As New List(Of Byte())
        Dim d As Device
        Select Case b(1)
            Case &H0
                For Each d In Devices
                    res.Add(d.Reply(&HC8))
                    res.Add(d.Reply(&H1))
                Next
                Return res
            Case &HC9, &HAC
                d = Find(MacAt(b, 8))
            Case &HFC
                d = Find(MacAt(b, 8))
            Case Else
                d = Find(MacAt(b, 7))
        End Select
        If d Is Nothing Then Return res
        SyncLock d
            Select Case b(1)
                Case &H1
                    d.SetAddress(IpAt(b, 13, True), BitConverter.ToUInt16(b, 17), BitConverter.ToUInt16(b, 19), IpAt(b, 21, True))
                    res.Add(d.Reply(&H1))
                Case &H2
                    d.Uid = Encoding.ASCII.GetString(b, 13, 16).TrimEnd(Chr(0))
                    d.Pwd = Encoding.ASCII.GetString(b, 29, 32).TrimEnd(Chr(0))
                Case &HC9
                    If b(7) = 0 Then d.Mask = IpAt(b, 14, False)
                    res.Add(d.Reply(&HC9))
                Case &HAA
                    Select Case b(13)
                        Case 0 : d.Locked = True
                        Case 1 : d.Locked = False
                        Case 2
                            d.SetAddress(IpAt(b, 14, False), BitConverter.ToUInt16(b, 18), BitConverter.ToUInt16(b, 20), IpAt(b, 22, False))
                            d.Locked = (d.DhcpTimeOut = 0)
                        Case 5 : d.Mask = "255.255.255.0"
                    End Select
                    res.Add(d.Reply(&HAB))
                Case &HAB, &HAC, &HB2
                    res.Add(d.Reply(b(1)))
                Case &HFC
                    If b(14) = 0 Then d.Dns = (b(7) = 1)
                    res.Add(d.Reply(&HFC))
                Case &HB0
                    If b(13) = 0 Then d.Baud = BitConverter.ToUInt16(b, 14)
                    res.Add(d.Reply(&HB0))
                Case &HB1
                    If b(13) = 0 Then
                        d.UniPort = BitConverter.ToUInt16(b, 14)
                        d.McEnable = (b(16) = 1)
                        d.JoinIP = IpAt(b, 17, False)
                        d.VideoPort = BitConverter.ToUInt16(b, 21)
                        d.FPS = b(23)
                        d.SapName = Encoding.UTF8.GetString(b, 25, b(24))
                    End If
                    res.Add(d.Reply(&HB1))
                Case &HFF
                    d.Reset()
                    res.Add(d.Reply(&HC8))
            End Select
        End SyncLock
        Return res
    End Function
End Class

''' <summary>One device: the file's values, kept for a reset, and its current state.</summary>
Public Class Device
    Private _file() As String
    Public TypeID As Byte, FileIP As String, IP As String, Port As Integer, Mac As String
    Public Names() As String, FwVer As String, Mask As String, StaticIP As String, Gateway As String
    Public DhcpTimeOut As Integer, Locked As Boolean, Dns As Boolean, Baud As UShort
    Public UniPort As UShort, McEnable As Boolean, JoinIP As String, VideoPort As UShort, SapName As String, FPS As Byte
    Public Uid As String, Pwd As String, MapNo As String
    ''' <summary>The Monitor's own settings, as clsNVD reads and writes them.</summary>
    Public NvdSettings As New Dictionary(Of String, String)
    Public TcpCount As Integer
    Public FirmwareImages As Integer
    Public EEPromWrites As Integer

    Private _tcp As TcpListener, _web As TcpListener

    Public Sub New(ByVal f() As String)
        _file = f
        Reset()
    End Sub

    Public Sub Reset()
        Dim f() As String = _file
        TypeID = CByte(f(0)) : FileIP = f(1) : StaticIP = f(1) : Port = CInt(f(2)) : Mac = f(3)
        FwVer = f(5) : Mask = f(6) : Gateway = f(7) : DhcpTimeOut = CInt(f(8))
        Locked = (f(9) = "1") : Dns = (f(10) = "1") : Baud = CUShort(f(11))
        UniPort = CUShort(f(12)) : McEnable = (f(13) = "1") : JoinIP = f(14) : VideoPort = CUShort(f(15))
        SapName = f(16) : FPS = CByte(f(17)) : Uid = f(18) : Pwd = f(19) : MapNo = f(21)
        Dim n As Integer = CInt(f(20))
        ReDim Names(n - 1)
        For i As Integer = 0 To n - 1
            Names(i) = If(i = 0, f(4), f(4) & "-" & i)
        Next
        FirmwareImages = 0 : EEPromWrites = 0
        NvdSettings.Clear()
        For Each kv As String In {"VideoType=0", "SupportSensor=True", "SensorEnabled=False", "SensorNC=False",
                                  "IsHDMI=False", "OutDeviceType=1", "SupportSpeedMode=True", "SpeedMode=0", "Groups="}
            NvdSettings(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        Dim oldIP As String = IP
        IP = FileIP
        If oldIP IsNot Nothing Then StartListeners()
    End Sub

    ''' <summary>
    ''' A DHCP timeout of 0 makes the static address the device's own; otherwise it keeps the
    ''' address DHCP gives it, the file's.
    ''' </summary>
    Public Sub SetAddress(ByVal ip As String, ByVal port As Integer, ByVal dhcp As Integer, ByVal gw As String)
        StaticIP = ip : Me.Port = port : DhcpTimeOut = dhcp : Gateway = gw
        Restart()
    End Sub

    Public Sub Restart()
        IP = If(DhcpTimeOut = 0, StaticIP, FileIP)
        StartListeners()
    End Sub

    Public ReadOnly Property IsMonitor As Boolean
        Get
            Return TypeID = 1
        End Get
    End Property

    Private Function Packet(ByVal cmd As Byte, ByVal size As Integer) As Byte()
        Dim b(size - 1) As Byte
        b(0) = &H23 : b(1) = cmd : b(2) = If(IsMonitor, 4, 2)
        Return b
    End Function

    Private Shared Sub PutIp(ByVal b() As Byte, ByVal i As Integer, ByVal ip As String, ByVal reversed As Boolean)
        Dim a() As Byte = IPAddress.Parse(ip).GetAddressBytes
        If reversed Then Array.Reverse(a)
        Array.Copy(a, 0, b, i, 4)
    End Sub

    Private Sub PutMac(ByVal b() As Byte, ByVal i As Integer)
        For k As Integer = 0 To 5
            b(i + k) = Convert.ToByte(Mac.Substring(k * 2, 2), 16)
        Next
    End Sub

    Private Shared Sub PutText(ByVal lst As List(Of Byte), ByVal s As String)
        Dim t() As Byte = Encoding.UTF8.GetBytes(s)
        lst.Add(CByte(t.Length))
        lst.AddRange(t)
    End Sub

    ''' <summary>The answer for one command, carrying the current state.</summary>
    Public Function Reply(ByVal cmd As Byte) As Byte()
        Dim b() As Byte
        Select Case cmd
            Case &HC8
                b = Packet(cmd, 20)
                b(7) = TypeID : PutIp(b, 8, IP, False)
                Array.Copy(BitConverter.GetBytes(CUShort(Port)), 0, b, 12, 2)
                PutMac(b, 14)
            Case &H1
                b = Packet(cmd, 25)
                PutMac(b, 7) : PutIp(b, 13, StaticIP, True)
                Array.Copy(BitConverter.GetBytes(CUShort(Port)), 0, b, 17, 2)
                Array.Copy(BitConverter.GetBytes(CUShort(DhcpTimeOut)), 0, b, 19, 2)
                PutIp(b, 21, Gateway, True)
            Case &HC9
                b = Packet(cmd, 18)
                b(7) = 2 : PutMac(b, 8) : PutIp(b, 14, Mask, False)
            Case &HAB
                b = Packet(cmd, 14)
                PutMac(b, 7) : b(13) = If(Locked, 1, 0)
            Case &HFC
                b = Packet(cmd, 15)
                b(7) = If(Dns, 1, 0) : PutMac(b, 8) : b(14) = 2
            Case &HAC
                Dim head() As Byte = Packet(cmd, 15)
                PutMac(head, 8) : head(14) = CByte(Names.Length)
                Dim lst As New List(Of Byte)(head)
                PutText(lst, FwVer)
                For i As Integer = 0 To Names.Length - 1
                    PutText(lst, Names(i)) : PutText(lst, MapNo)
                Next
                b = lst.ToArray
            Case &HB0
                b = Packet(cmd, 16)
                PutMac(b, 7) : b(13) = 2
                Array.Copy(BitConverter.GetBytes(Baud), 0, b, 14, 2)
            Case &HB1
                Dim sap() As Byte = Encoding.UTF8.GetBytes(SapName)
                b = Packet(cmd, 25 + sap.Length)
                PutMac(b, 7) : b(13) = 2
                Array.Copy(BitConverter.GetBytes(UniPort), 0, b, 14, 2)
                b(16) = If(McEnable, 1, 0) : PutIp(b, 17, JoinIP, False)
                Array.Copy(BitConverter.GetBytes(VideoPort), 0, b, 21, 2)
                b(23) = FPS : b(24) = CByte(sap.Length)
                Array.Copy(sap, 0, b, 25, sap.Length)
            Case Else ' &HB2
                b = Packet(&HB2, 16)
                PutMac(b, 7) : b(13) = 2 : b(14) = CByte(Math.Min(255, TcpCount)) : b(15) = 0
        End Select
        Return b
    End Function

#Region "TCP and web"
    ''' <summary>
    ''' (Re)binds the TCP and web listeners to the current address and port; an address outside
    ''' this machine's loopback keeps them on the file's address.
    ''' </summary>
    Public Sub StartListeners()
        If _tcp IsNot Nothing Then _tcp.Stop()
        If _web IsNot Nothing Then _web.Stop()
        Dim addr As String = If(IP.StartsWith("127."), IP, FileIP)
        _tcp = Listen(addr, Port, AddressOf ServeTcp)
        _web = Listen(addr, 80, AddressOf ServeWeb)
    End Sub

    ''' <summary>A rebooting device answers no TCP or web connection for a few seconds.</summary>
    Public Sub Reboot()
        If _tcp IsNot Nothing Then _tcp.Stop()
        If _web IsNot Nothing Then _web.Stop()
        Dim th As New Thread(Sub()
                                 Thread.Sleep(8000)
                                 SyncLock Me
                                     StartListeners()
                                 End SyncLock
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    Private Function Listen(ByVal addr As String, ByVal p As Integer, ByVal serve As Action(Of TcpClient)) As TcpListener
        Dim l As TcpListener
        Try
            l = New TcpListener(IPAddress.Parse(addr), p)
            l.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            l.Start()
        Catch ex As Exception
            Console.WriteLine("Stand-in {0}: cannot listen on {1}:{2} ({3})", Mac, addr, p, ex.Message)
            Return Nothing
        End Try
        Dim th As New Thread(
            Sub()
                Do
                    Try
                        Dim c As TcpClient = l.AcceptTcpClient()
                        Dim t As New Thread(Sub() serve(c)) With {.IsBackground = True}
                        t.Start()
                    Catch ex As Exception
                        Exit Do
                    End Try
                Loop
            End Sub) With {.IsBackground = True}
        th.Start()
        Return l
    End Function

    Private Shared Sub SendCmd(ByVal s As Stream, ByVal data() As Byte)
        For Each p As Byte() In clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, data)
            s.Write(p, 0, p.Length)
        Next
    End Sub

    Private Shared Function Cmd(ByVal desc As Byte, ByVal ParamArray data() As Byte) As Byte()
        Dim b(4 + data.Length) As Byte
        b(0) = desc
        Array.Copy(data, 0, b, 5, data.Length)
        Return b
    End Function

    Private Sub ServeTcp(ByVal c As TcpClient)
        Interlocked.Increment(TcpCount)
        Dim s As NetworkStream = c.GetStream()
        Dim buf As New clsTx192Buf
        Dim login As Boolean = False
        Dim rx(4095) As Byte
        Try
            Do
                Dim n As Integer = s.Read(rx, 0, rx.Length)
                If n <= 0 Then Exit Do
                Dim part(n - 1) As Byte
                Array.Copy(rx, part, n)
                buf.Write(part)
                Dim lose As Boolean = False
                Dim b() As Byte = buf.GetCmd(lose)
                Do While b IsNot Nothing
                    If Not OnTcpCommand(s, b, login, lose) Then Exit Do
                    b = buf.GetCmd(lose)
                Loop
                If b IsNot Nothing Then Exit Do
            Loop
        Catch ex As Exception
        End Try
        c.Close()
        Interlocked.Decrement(TcpCount)
    End Sub

    ''' <summary>Answers one TLXP command; False closes the connection.</summary>
    Private Function OnTcpCommand(ByVal s As Stream, ByVal b() As Byte, ByRef login As Boolean, ByVal lose As Boolean) As Boolean
        Dim len As Integer = (CInt(b(13)) << 24) Or (CInt(b(14)) << 16) Or (CInt(b(15)) << 8) Or b(16)
        Select Case b(12)
            Case 0 ' TX_Login
                login = (Encoding.ASCII.GetString(b, 19, 32).TrimEnd(Chr(0)) = Uid AndAlso Encoding.ASCII.GetString(b, 51, 32).TrimEnd(Chr(0)) = Pwd)
                SendCmd(s, Cmd(&H1, If(login, 1, 0)))
                Return login
        End Select
        If Not login Then Return False
        Select Case b(12)
            Case &H4C ' Get_CameraName
                SendCmd(s, NameAnswer(b(17)))
            Case &H43 ' Set_CameraName
                If b(17) < Names.Length Then Names(b(17)) = Encoding.UTF8.GetString(b, 18, len - 6)
                SendCmd(s, NameAnswer(b(17)))
            Case &H50 ' Get_FwVer
                SendCmd(s, Cmd(&H51, Encoding.ASCII.GetBytes(FwVer)))
            Case &HB8 ' EEPROM write
                EEPromWrites += 1
                SendCmd(s, Cmd(&HA0, b(17), 0))
            Case &HDB ' Cms_Setting of a Monitor
                If b(17) = 2 Then
                    For Each line As String In Encoding.UTF8.GetString(b, 18, len - 6).Split(ControlChars.Lf)
                        Dim i As Integer = line.IndexOf("="c)
                        If i <= 0 Then Continue For
                        If line.Substring(0, i) = "DeviceName" Then
                            Names(0) = line.Substring(i + 1)
                        ElseIf line.Substring(0, i) = "BaudRate" Then
                            Baud = CUShort(line.Substring(i + 1))
                        Else
                            NvdSettings(line.Substring(0, i)) = line.Substring(i + 1)
                        End If
                    Next
                End If
                Dim sb As New StringBuilder
                sb.Append("DeviceName=").Append(Names(0)).Append(ControlChars.Lf)
                sb.Append("BaudRate=").Append(Baud).Append(ControlChars.Lf)
                For Each kv In NvdSettings
                    sb.Append(kv.Key).Append("=").Append(kv.Value).Append(ControlChars.Lf)
                Next
                Dim body() As Byte = Encoding.UTF8.GetBytes(sb.ToString)
                SendCmd(s, Cmd(&HDB, New Byte() {1}.Concat(body).ToArray))
            Case &H18 ' firmware image
                Dim size As Integer = (CInt(b(18)) << 24) Or (CInt(b(19)) << 16) Or (CInt(b(20)) << 8) Or b(21)
                Dim ok As Boolean = Not lose AndAlso size >= 6 AndAlso b.Length >= 22 + size AndAlso
                    Encoding.ASCII.GetString(b, 22 + size - 6, 6) = "TXLPFW"
                If IsMonitor Then
                    SendCmd(s, Cmd(&H19, 0))
                    SendCmd(s, Cmd(&H19, If(ok, 1, 2)))
                    If ok Then FirmwareImages += 1
                    Return True
                End If
                SendCmd(s, Cmd(&H19, If(ok, 1, If(lose, 2, 3))))
                If ok Then
                    FirmwareImages += 1
                    Thread.Sleep(500)
                    Reboot()
                    Return False
                End If
        End Select
        Return True
    End Function

    Private Function NameAnswer(ByVal ch As Byte) As Byte()
        Dim name As String = If(ch < Names.Length, Names(ch), "")
        Return Cmd(&H4D, New Byte() {ch}.Concat(Encoding.UTF8.GetBytes(name)).ToArray)
    End Function

    ''' <summary>
    ''' The device's web CGI: cgi-bin/tcpip_setting.cgi with DHCP=101, or DHCP=102 with IPADDR,
    ''' SUBMASK and GATEWAY, and NETRESTART=6850, behind HTTP Basic authentication.
    ''' </summary>
    Private Sub ServeWeb(ByVal c As TcpClient)
        Try
            Dim s As NetworkStream = c.GetStream()
            Dim rd As New StreamReader(s, Encoding.ASCII)
            Dim reqLine As String = rd.ReadLine()
            Dim auth As String = ""
            Do
                Dim h As String = rd.ReadLine()
                If String.IsNullOrEmpty(h) Then Exit Do
                If h.StartsWith("Authorization:", StringComparison.OrdinalIgnoreCase) Then auth = h.Substring(14).Trim
            Loop
            Dim expect As String = "Basic " & Convert.ToBase64String(Encoding.ASCII.GetBytes(Uid & ":" & Pwd))
            Dim status As String = "200 OK"
            Dim doRestart As Boolean = False
            If auth <> expect Then
                status = "401 Unauthorized"
            ElseIf Not reqLine.Contains("/cgi-bin/tcpip_setting.cgi?") Then
                status = "404 Not Found"
            Else
                Dim q As New Dictionary(Of String, String)
                For Each kv As String In reqLine.Split(" "c)(1).Split("?"c)(1).Split("&"c)
                    Dim p() As String = kv.Split("="c)
                    If p.Length = 2 Then q(p(0)) = Uri.UnescapeDataString(p(1))
                Next
                SyncLock Me
                    If q.ContainsKey("DHCP") AndAlso q("DHCP") = "101" Then
                        DhcpTimeOut = 30 : Locked = False
                    ElseIf q.ContainsKey("DHCP") AndAlso q("DHCP") = "102" Then
                        StaticIP = q("IPADDR") : Mask = q("SUBMASK") : Gateway = q("GATEWAY")
                        DhcpTimeOut = 0 : Locked = True
                    End If
                End SyncLock
                doRestart = q.ContainsKey("NETRESTART") AndAlso q("NETRESTART") = "6850"
            End If
            Dim body As String = status & vbCrLf
            Dim resp As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain" & vbCrLf &
                "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf &
                If(status.StartsWith("401"), "WWW-Authenticate: Basic realm=""device""" & vbCrLf, "") & vbCrLf & body
            Dim r() As Byte = Encoding.ASCII.GetBytes(resp)
            s.Write(r, 0, r.Length)
            s.Flush()
            c.Close()
            If doRestart Then
                SyncLock Me
                    Restart()
                End SyncLock
            End If
        Catch ex As Exception
            c.Close()
        End Try
    End Sub
#End Region
End Class
