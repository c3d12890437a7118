Imports System.Net.Sockets

''' <summary>
''' One TCP connection to a Monitor (NVD), in the 192-byte TLXP packets of clsTx192Buf. A good
''' login reads the settings before LOGIN_STATE(True) is raised; each setter sends its change.
''' Settings travel under Cms_Setting as "Key=Value" lines. Events are raised through
''' SynchronizingObject when one is set.
''' </summary>
Public Class clsNVD
    Inherits clsTxEnum
    Implements IDisposable

    Public Enum enumVideoType As Byte
        NTSC = 0
        PAL = 1
    End Enum

    Public Enum enumOutDeviceType As Byte
        none = 0
        VGA = 1
        CVBS = 2
        YPbPr = 3
    End Enum

    Public Enum enumRC_SSU_Status_Flag As Integer
        Upgrading = 0
        Success = 1
        Failed = 2
    End Enum

    Public Structure stCMSSet
        Public VideoType As enumVideoType
    End Structure

    Public Structure stMacList
        Public IP As String
        Public Port As UShort
        Public ID As String
        Public Passwd As String
        Public CameraName As String
    End Structure

    Public Structure stGroup
        Public GroupName As String
        Public ShowType As Integer
        Public MacInfo() As stMacList
    End Structure

    ''' <summary>Sub-operations in the byte after the Cms_Setting length.</summary>
    Public Const SetOpGet As Byte = 0
    Public Const SetOpAll As Byte = 1
    Public Const SetOpSet As Byte = 2

    Public Event LOGIN_STATE(ByVal sender As clsNVD, ByVal LoginOk As Boolean)
    Public Event SOCK_CONNECT(ByVal sender As clsNVD)
    Public Event SOCK_CLOSE(ByVal sender As clsNVD)
    Public Event FWUploadProgress(ByVal DeviceType As Byte, ByVal Ratio As Integer, ByVal MacAddr As String)

    Public Shared FW192Buffer As New List(Of Byte())

    Public SynchronizingObject As System.ComponentModel.ISynchronizeInvoke
    Public MacAddress As String = ""
    Public RemoteIP As String = ""
    Public RemotePORT As Integer
    Public SSU_FLAG As enumRC_SSU_Status_Flag = -1
    Public SyncGroupList As New Object

    Private _uid As String = ""
    Private _pwd As String = ""
    Private _tcp As TcpClient
    Private _stream As NetworkStream
    Private _sync As New Object
    Private _closing As Boolean
    Private _loggedIn As Boolean

    Private _DeviceName As String = ""
    Private _CMSSettings As stCMSSet
    Private _SupportSensor As Boolean
    Private _SensorEnabled As Boolean
    Private _SensorNC As Boolean
    Private _BaudRate As UShort
    Private _IsHDMI As Boolean
    Private _OutDeviceType As enumOutDeviceType
    Private _SupportSpeedMode As Boolean
    Private _SpeedMode As Integer
    Private _Groups() As stGroup

    Public ReadOnly Property UID As String
        Get
            Return _uid
        End Get
    End Property

    Public ReadOnly Property PWD As String
        Get
            Return _pwd
        End Get
    End Property

    Public Sub SetAccount(ByVal uid As String, ByVal pwd As String)
        _uid = uid
        _pwd = pwd
    End Sub

#Region "Settings"
    Public ReadOnly Property DeviceName As String
        Get
            Return _DeviceName
        End Get
    End Property

    Public Sub SetDeviceName(ByVal name As String)
        _DeviceName = name
        SendSetting("DeviceName", name)
    End Sub

    Public Property CMSSettings As stCMSSet
        Get
            Return _CMSSettings
        End Get
        Set(ByVal value As stCMSSet)
            _CMSSettings = value
            SendSetting("VideoType", CInt(value.VideoType))
        End Set
    End Property

    Public ReadOnly Property SupportSensor As Boolean
        Get
            Return _SupportSensor
        End Get
    End Property

    Public ReadOnly Property SensorEnabled As Boolean
        Get
            Return _SensorEnabled
        End Get
    End Property

    Public ReadOnly Property SensorNC As Boolean
        Get
            Return _SensorNC
        End Get
    End Property

    Public Sub SetSensor(ByVal enabled As Boolean, ByVal nc As Boolean)
        _SensorEnabled = enabled
        _SensorNC = nc
        SendSetting("SensorEnabled", enabled, "SensorNC", nc)
    End Sub

    Public Property BaudRate As UShort
        Get
            Return _BaudRate
        End Get
        Set(ByVal value As UShort)
            _BaudRate = value
            SendSetting("BaudRate", value)
        End Set
    End Property

    Public ReadOnly Property IsHDMI As Boolean
        Get
            Return _IsHDMI
        End Get
    End Property

    Public Property OutDeviceType As enumOutDeviceType
        Get
            Return _OutDeviceType
        End Get
        Set(ByVal value As enumOutDeviceType)
            _OutDeviceType = value
            SendSetting("OutDeviceType", CInt(value))
        End Set
    End Property

    Public ReadOnly Property SupportSpeedMode As Boolean
        Get
            Return _SupportSpeedMode
        End Get
    End Property

    Public Property SpeedMode As Integer
        Get
            Return _SpeedMode
        End Get
        Set(ByVal value As Integer)
            _SpeedMode = value
            SendSetting("SpeedMode", value)
        End Set
    End Property

    Public Property Groups As stGroup()
        Get
            Return _Groups
        End Get
        Set(ByVal value As stGroup())
            SyncLock SyncGroupList
                _Groups = value
            End SyncLock
            SendSetting("Groups", GroupsToText(value))
        End Set
    End Property

    ''' <summary>
    ''' Groups are split by ";", a group's name, show type and addresses by "|", and an address's
    ''' fields by ",". frmNVD keeps these characters out of the fields.
    ''' </summary>
    Public Shared Function GroupsToText(ByVal grps() As stGroup) As String
        Dim lst As New List(Of String)
        If grps IsNot Nothing Then
            For Each g As stGroup In grps
                Dim parts As New List(Of String) From {g.GroupName, g.ShowType.ToString}
                If g.MacInfo IsNot Nothing Then
                    For Each m As stMacList In g.MacInfo
                        parts.Add(String.Join(",", m.IP, m.Port, m.ID, m.Passwd, m.CameraName))
                    Next
                End If
                lst.Add(String.Join("|", parts))
            Next
        End If
        Return String.Join(";", lst)
    End Function

    Public Shared Function TextToGroups(ByVal s As String) As stGroup()
        If String.IsNullOrEmpty(s) Then Return Nothing
        Dim lst As New List(Of stGroup)
        For Each gs As String In s.Split(";"c)
            Dim parts() As String = gs.Split("|"c)
            Dim g As stGroup
            g.GroupName = parts(0)
            g.ShowType = CInt(Val(parts(1)))
            Dim macs As New List(Of stMacList)
            For i As Integer = 2 To parts.Length - 1
                Dim f() As String = parts(i).Split(","c)
                Dim m As stMacList
                m.IP = f(0) : m.Port = CUShort(Val(f(1))) : m.ID = f(2) : m.Passwd = f(3) : m.CameraName = f(4)
                macs.Add(m)
            Next
            g.MacInfo = If(macs.Count > 0, macs.ToArray, Nothing)
            lst.Add(g)
        Next
        Return lst.ToArray
    End Function

    Private Sub ApplySettings(ByVal lines As String)
        For Each line As String In lines.Split(ControlChars.Lf)
            Dim i As Integer = line.IndexOf("="c)
            If i <= 0 Then Continue For
            Dim v As String = line.Substring(i + 1)
            Select Case line.Substring(0, i)
                Case "DeviceName" : _DeviceName = v
                Case "VideoType" : _CMSSettings.VideoType = CByte(Val(v))
                Case "SupportSensor" : _SupportSensor = CBool(v)
                Case "SensorEnabled" : _SensorEnabled = CBool(v)
                Case "SensorNC" : _SensorNC = CBool(v)
                Case "BaudRate" : _BaudRate = CUShort(Val(v))
                Case "IsHDMI" : _IsHDMI = CBool(v)
                Case "OutDeviceType" : _OutDeviceType = CByte(Val(v))
                Case "SupportSpeedMode" : _SupportSpeedMode = CBool(v)
                Case "SpeedMode" : _SpeedMode = CInt(Val(v))
                Case "Groups"
                    SyncLock SyncGroupList
                        _Groups = TextToGroups(v)
                    End SyncLock
            End Select
        Next
    End Sub

    Private Sub SendSetting(ByVal ParamArray keyValues() As Object)
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To keyValues.Length - 2 Step 2
            sb.Append(keyValues(i)).Append("=").Append(keyValues(i + 1)).Append(ControlChars.Lf)
        Next
        SendSettingOp(SetOpSet, sb.ToString)
    End Sub

    Private Sub SendSettingOp(ByVal op As Byte, ByVal lines As String)
        Dim body() As Byte = Text.Encoding.UTF8.GetBytes(lines)
        Dim b(5 + body.Length) As Byte
        b(0) = enumDesc.Cms_Setting
        b(5) = op
        Array.Copy(body, 0, b, 6, body.Length)
        SendPacks(clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, b))
    End Sub
#End Region

#Region "Connection"
    Private Sub Raise(ByVal act As Action)
        Dim so As System.ComponentModel.ISynchronizeInvoke = SynchronizingObject
        If so IsNot Nothing AndAlso so.InvokeRequired Then
            so.Invoke(act, Nothing)
        Else
            act()
        End If
    End Sub

    ''' <summary>Connects to RemoteIP:RemotePORT on a thread of its own.</summary>
    Public Sub Connect()
        _closing = False
        Dim th As New Threading.Thread(AddressOf Run)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub Run()
        Dim buf As New clsTx192Buf
        Try
            _tcp = New TcpClient()
            _tcp.Connect(RemoteIP, RemotePORT)
            _stream = _tcp.GetStream()
            Raise(Sub() RaiseEvent SOCK_CONNECT(Me))
            Dim b(4095) As Byte
            Do
                Dim s As NetworkStream = _stream
                If s Is Nothing Then Exit Do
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
            If Not _closing Then Console.WriteLine("clsNVD({0}) {1}", MacAddress, ex.Message)
        End Try
        _stream = Nothing
        If _tcp IsNot Nothing Then _tcp.Close()
        buf.Dispose()
        If Not _closing Then Raise(Sub() RaiseEvent SOCK_CLOSE(Me))
    End Sub

    Private Sub OnCommand(ByVal cmd() As Byte)
        Dim len As Integer = (CInt(cmd(13)) << 24) Or (CInt(cmd(14)) << 16) Or (CInt(cmd(15)) << 8) Or cmd(16)
        Dim dataLen As Integer = Math.Max(0, Math.Min(len, cmd.Length - 12) - 5)
        Select Case cmd(12)
            Case enumDesc.Response_Login
                If cmd(17) = 1 Then
                    SendSettingOp(SetOpGet, "")
                Else
                    Raise(Sub() RaiseEvent LOGIN_STATE(Me, False))
                End If
            Case enumDesc.Cms_Setting
                If cmd(17) = SetOpAll Then
                    ApplySettings(Text.Encoding.UTF8.GetString(cmd, 18, Math.Max(0, dataLen - 1)))
                    If Not _loggedIn Then
                        _loggedIn = True
                        Raise(Sub() RaiseEvent LOGIN_STATE(Me, True))
                    End If
                End If
            Case enumDesc.Response_SsuFrame
                SSU_FLAG = cmd(17)
        End Select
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
                Console.WriteLine("clsNVD({0}) {1}", MacAddress, ex.Message)
            End Try
        End SyncLock
    End Sub

    ''' <summary>Same login packet as ClassWebCamPlug's: flags, then 32 ASCII bytes each.</summary>
    Public Sub LoginDevice(ByVal uid As String, ByVal pwd As String)
        Dim b(70) As Byte
        b(0) = enumDesc.TX_Login
        b(5) = enumIsRemote.Local
        b(6) = enum_LoginAudioVideo.DisableAudioVideo
        Text.Encoding.ASCII.GetBytes(uid, 0, Math.Min(32, uid.Length), b, 7)
        Text.Encoding.ASCII.GetBytes(pwd, 0, Math.Min(32, pwd.Length), b, 39)
        SendPacks(clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, b))
    End Sub

    Public Sub DisConnect()
        _closing = True
        SyncLock _sync
            If _tcp IsNot Nothing Then _tcp.Close()
            _stream = Nothing
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DisConnect()
    End Sub
#End Region

#Region "Firmware"
    Public Function MakeSUM(ByVal bytes() As Byte, ByVal start As Integer) As Byte
        Return clsTx192Buf.MakeSUM(bytes, start)
    End Function

    ''' <summary>
    ''' Sends FW192Buffer on a thread of its own, raising FWUploadProgress from 0 to 100.
    ''' </summary>
    Public Sub UpdateFW()
        Dim packs As New List(Of Byte())(FW192Buffer)
        Dim th As New Threading.Thread(
            Sub()
                Raise(Sub() RaiseEvent FWUploadProgress(CByte(MySocket.enumTypeID.Monitor), 0, MacAddress))
                For i As Integer = 0 To packs.Count - 1
                    If _stream Is Nothing Then Exit For
                    SendPacks(New List(Of Byte()) From {packs(i)})
                    Dim ratio As Integer = (i + 1) * 100 \ packs.Count
                    Raise(Sub() RaiseEvent FWUploadProgress(CByte(MySocket.enumTypeID.Monitor), ratio, MacAddress))
                Next
            End Sub)
        th.IsBackground = True
        th.Start()
    End Sub
#End Region
End Class
