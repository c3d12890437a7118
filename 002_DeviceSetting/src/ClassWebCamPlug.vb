Imports System.Net.Sockets

''' <summary>
''' One TCP connection to a camera device, in the 192-byte TLXP packets of clsTx192Buf. After the
''' socket connects it logs in by itself with the default account unless a SOCK_CONNECT handler
''' did, and a good login brings the firmware version and the camera names. Events come on the
''' socket's thread.
''' </summary>
Public Class ClassWebCamPlug
    Inherits clsTxEnum
    Implements IDisposable

    Enum enumVideoSelect As Byte
        Disable_Video_Stream = 0
    End Enum

    ''' <summary>Update status the device reports in a Response_SsuFrame.</summary>
    Enum enumSsuFlag As Byte
        SsuFlagIDLE = 0
        SsuFlagOK = 1
        SsuFlagFAIL = 2
        SsuFlagFWERR = 3
    End Enum

    Enum enumEEProm As Byte
        EEPromInit = 0
        EEPromUserDefConfig = 1
    End Enum

    ''' <summary>Descriptor of a firmware packet, as clsCurFw builds it.</summary>
    Public Const Desc_Firmware As Byte = &H18
    ''' <summary>Descriptor of an EEPROM table write; the device answers Response_Setting.</summary>
    Public Const Desc_SetEEProm As Byte = &HB8

    Public Const DefaultUid As String = "admin"
    Public Const DefaultPwd As String = "DEVICE_PASSWORD_PLACEHOLDER"

    Public Event LOGIN_STATE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean)
    Public Event CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
    Public Event SOCK_CONNECT(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Public Event SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Public Event EvnFwUpdateFLAG(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal UpdateFLAG As enumSsuFlag)
    Public Event EvnCurFwIndex(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal CurFwIndex As Integer)

    Public MacAddress As String = ""
    Public ChMAX As Integer = 1

    Private _tcp As TcpClient
    Private _stream As NetworkStream
    Private _sync As New Object
    Private _loginSent As Boolean
    Private _LoginOK As Boolean
    Private _FwVer As String = ""
    Private _disposed As Boolean

    Public ReadOnly Property LoginOK As Boolean
        Get
            Return _LoginOK
        End Get
    End Property

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return _stream IsNot Nothing AndAlso Not _disposed
        End Get
    End Property

    Public ReadOnly Property GetFwVer As String
        Get
            Return _FwVer
        End Get
    End Property

    ''' <summary>
    ''' Connects on a thread of its own; a failed connect raises SOCK_CLOSE.
    ''' </summary>
    Public Sub Connect(ByVal ip As String, ByVal port As Integer, ByVal video As enumVideoSelect)
        Dim th As New Threading.Thread(Sub() Run(ip, port))
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub Run(ByVal ip As String, ByVal port As Integer)
        Dim buf As New clsTx192Buf
        Try
            _tcp = New TcpClient()
            _tcp.Connect(ip, port)
            Dim s As NetworkStream = _tcp.GetStream()
            _stream = s
            RaiseEvent SOCK_CONNECT(Me, MacAddress)
            If Not _loginSent Then LoginDevice(DefaultUid, DefaultPwd, enumIsRemote.Local, enum_LoginAudioVideo.DisableAudioVideo)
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
            If Not _disposed Then Console.WriteLine("ClassWebCamPlug({0}) {1}", MacAddress, ex.Message)
        End Try
        _LoginOK = False
        _stream = Nothing
        If _tcp IsNot Nothing Then _tcp.Close()
        buf.Dispose()
        If Not _disposed Then RaiseEvent SOCK_CLOSE(Me, MacAddress)
    End Sub

    ''' <summary>
    ''' A whole command: the packet header, then the descriptor at 12, its length at 13-16 and the
    ''' data from 17.
    ''' </summary>
    Private Sub OnCommand(ByVal cmd() As Byte)
        Dim len As Integer = (CInt(cmd(13)) << 24) Or (CInt(cmd(14)) << 16) Or (CInt(cmd(15)) << 8) Or cmd(16)
        Dim dataLen As Integer = Math.Max(0, Math.Min(len, cmd.Length - 12) - 5)
        Select Case cmd(12)
            Case enumDesc.Response_Login
                _LoginOK = (cmd(17) = 1)
                RaiseEvent LOGIN_STATE(Me, MacAddress, _LoginOK)
                If _LoginOK Then
                    Send(New Byte() {enumDesc.Get_FwVer, 0, 0, 0, 0})
                    GetName()
                End If
            Case enumDesc.Response_FwVer
                _FwVer = Text.Encoding.ASCII.GetString(cmd, 17, dataLen).TrimEnd(Chr(0))
            Case enumDesc.Response_CameraName
                Dim name As String = Text.Encoding.UTF8.GetString(cmd, 18, Math.Max(0, dataLen - 1)).TrimEnd(Chr(0))
                RaiseEvent CameraNameAck(Me, name, cmd(17))
            Case enumDesc.Response_SsuFrame
                RaiseEvent EvnFwUpdateFLAG(Me, MacAddress, CType(cmd(17), enumSsuFlag))
        End Select
    End Sub

    Private Sub Send(ByVal bData() As Byte)
        SendPacks(clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, bData))
    End Sub

    Private Sub SendPacks(ByVal packs As List(Of Byte()))
        SyncLock _sync
            Dim s As NetworkStream = _stream
            If s Is Nothing Then Exit Sub
            Try
                For Each p As Byte() In packs
                    s.Write(p, 0, p.Length)
                Next
            Catch ex As Exception
                Console.WriteLine("ClassWebCamPlug({0}) {1}", MacAddress, ex.Message)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Descriptor, length, remote flag, audio/video flag, then the account as 32 ASCII bytes each.
    ''' </summary>
    Public Sub LoginDevice(ByVal uid As String, ByVal pwd As String, ByVal isRemote As enumIsRemote, ByVal av As enum_LoginAudioVideo)
        _loginSent = True
        Dim b(70) As Byte
        b(0) = enumDesc.TX_Login
        b(5) = isRemote
        b(6) = av
        Text.Encoding.ASCII.GetBytes(uid, 0, Math.Min(32, uid.Length), b, 7)
        Text.Encoding.ASCII.GetBytes(pwd, 0, Math.Min(32, pwd.Length), b, 39)
        Send(b)
    End Sub

    ''' <summary>Asks for the name of every channel; each answer raises CameraNameAck.</summary>
    Public Sub GetName()
        For ch As Integer = 0 To ChMAX - 1
            Send(New Byte() {enumDesc.Get_CameraName, 0, 0, 0, 0, CByte(ch)})
        Next
    End Sub

    Public Sub SetCamName(ByVal ch As Integer, ByVal name As String)
        Dim bName() As Byte = Text.Encoding.UTF8.GetBytes(name)
        Dim b(5 + bName.Length) As Byte
        b(0) = enumDesc.Set_CameraName
        b(5) = CByte(ch)
        Array.Copy(bName, 0, b, 6, bName.Length)
        Send(b)
    End Sub

    ''' <summary>
    ''' Sends CurFw.lstFwVer on a thread of its own, raising EvnCurFwIndex with the count sent.
    ''' </summary>
    Public Sub FwUpdate()
        Dim packs As New List(Of Byte())(CurFw.lstFwVer)
        Dim th As New Threading.Thread(
            Sub()
                For i As Integer = 0 To packs.Count - 1
                    If _stream Is Nothing Then Exit For
                    SendPacks(New List(Of Byte()) From {packs(i)})
                    RaiseEvent EvnCurFwIndex(Me, MacAddress, i + 1)
                Next
            End Sub)
        th.IsBackground = True
        th.Start()
    End Sub

    Public Sub SetEE(ByVal kind As enumEEProm, ByVal data() As Byte)
        Dim b(5 + data.Length) As Byte
        b(0) = Desc_SetEEProm
        b(5) = kind
        Array.Copy(data, 0, b, 6, data.Length)
        Send(b)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _disposed = True
        SyncLock _sync
            If _tcp IsNot Nothing Then _tcp.Close()
            _stream = Nothing
        End SyncLock
    End Sub
End Class
