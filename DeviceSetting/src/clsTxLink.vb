Imports System.Net.Sockets

''' <summary>
''' The TCP side that ClassWebCamPlug and clsNVD share: connects, hands each whole command that
''' clsTx192Buf reassembles to OnCommand until the socket closes, and sends commands as 192-byte
''' packets. A command holds the packet header, then the descriptor at 12, its length at 13-16 and
''' the data from 17.
''' </summary>
Public MustInherit Class clsTxLink
    Inherits clsTxEnum

    Public MacAddress As String = ""

    Private _tcp As TcpClient
    Protected _stream As NetworkStream
    Private _sync As New Object
    ''' <summary>Set when this side closes the link, so no close event is raised for it.</summary>
    Protected _closing As Boolean

    Protected MustOverride Sub OnConnected()
    Protected MustOverride Sub OnCommand(ByVal cmd() As Byte)
    Protected MustOverride Sub OnClosed()

    ''' <summary>Runs on its own thread until the socket closes; a failed connect also ends here.</summary>
    Protected Sub StartLink(ByVal ip As String, ByVal port As Integer)
        Dim th As New Threading.Thread(Sub() RunLink(ip, port))
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub RunLink(ByVal ip As String, ByVal port As Integer)
        Dim buf As New clsTx192Buf
        Try
            _tcp = New TcpClient()
            _tcp.Connect(ip, port)
            Dim s As NetworkStream = _tcp.GetStream()
            _stream = s
            OnConnected()
            Dim b(4095) As Byte
            Do
                Dim n As Integer = s.Read(b, 0, b.Length)
                If n <= 0 Then Exit Do
                Dim rx(n - 1) As Byte
                Array.Copy(b, rx, n)
                buf.Write(rx)
                Dim lose As Boolean = False
                Dim cmd() As Byte = buf.GetCmd(lose)
                Do While cmd IsNot Nothing
                    OnCommand(cmd)
                    cmd = buf.GetCmd(lose)
                Loop
            Loop
        Catch ex As Exception
            If Not _closing Then Console.WriteLine("{0}({1}) {2}", Me.GetType.Name, MacAddress, ex.Message)
        End Try
        _stream = Nothing
        If _tcp IsNot Nothing Then _tcp.Close()
        buf.Dispose()
        OnClosed()
    End Sub

    Protected Shared Function DataLength(ByVal cmd() As Byte) As Integer
        Dim len As Integer = (CInt(cmd(13)) << 24) Or (CInt(cmd(14)) << 16) Or (CInt(cmd(15)) << 8) Or cmd(16)
        Return Math.Max(0, Math.Min(len, cmd.Length - 12) - 5)
    End Function

    Protected Sub Send(ByVal bData() As Byte)
        SendPacks(clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, bData))
    End Sub

    ''' <summary>Sends a command whose data is one parameter byte followed by body.</summary>
    Protected Sub SendWithParam(ByVal desc As Byte, ByVal param As Byte, ByVal body() As Byte)
        Dim b(5 + body.Length) As Byte
        b(0) = desc
        b(5) = param
        Array.Copy(body, 0, b, 6, body.Length)
        Send(b)
    End Sub

    Protected Sub SendPacks(ByVal packs As List(Of Byte()))
        SyncLock _sync
            Dim s As NetworkStream = _stream
            If s Is Nothing Then Exit Sub
            Try
                For Each p As Byte() In packs
                    s.Write(p, 0, p.Length)
                Next
            Catch ex As Exception
                Console.WriteLine("{0}({1}) {2}", Me.GetType.Name, MacAddress, ex.Message)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sends ready-made packets one by one on a thread of its own, calling sent with the count so
    ''' far after each; it stops when the link closes.
    ''' </summary>
    Protected Sub SendInBackground(ByVal packs As List(Of Byte()), ByVal sent As Action(Of Integer))
        Dim copy As New List(Of Byte())(packs)
        Dim th As New Threading.Thread(
            Sub()
                For i As Integer = 0 To copy.Count - 1
                    If _stream Is Nothing Then Exit For
                    SendPacks(New List(Of Byte()) From {copy(i)})
                    sent(i + 1)
                Next
            End Sub)
        th.IsBackground = True
        th.Start()
    End Sub

    ''' <summary>
    ''' Descriptor, length, remote flag, audio/video flag, then the account as 32 ASCII bytes each.
    ''' </summary>
    Protected Sub SendLogin(ByVal uid As String, ByVal pwd As String, ByVal isRemote As enumIsRemote, ByVal av As enum_LoginAudioVideo)
        Dim b(70) As Byte
        b(0) = enumDesc.TX_Login
        b(5) = isRemote
        b(6) = av
        Text.Encoding.ASCII.GetBytes(uid, 0, Math.Min(32, uid.Length), b, 7)
        Text.Encoding.ASCII.GetBytes(pwd, 0, Math.Min(32, pwd.Length), b, 39)
        Send(b)
    End Sub

    Protected Sub CloseLink()
        _closing = True
        SyncLock _sync
            If _tcp IsNot Nothing Then _tcp.Close()
            _stream = Nothing
        End SyncLock
    End Sub
End Class
