''' <summary>
''' One TCP connection to a Monitor (NVD), through clsTxLink's 192-byte TLXP packets. A good
''' login reads the settings before LOGIN_STATE(True) is raised; each setter sends its change.
''' Settings travel under Cms_Setting as "Key=Value" lines. Events are raised through
''' SynchronizingObject when one is set.
''' </summary>
Public Class clsNVD
    Inherits clsTxLink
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
    Public RemoteIP As String = ""
    Public RemotePORT As Integer
    Public SSU_FLAG As enumRC_SSU_Status_Flag = -1
    Public SyncGroupList As New Object

    Private _uid As String = ""
    Private _pwd As String = ""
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

    ''' <summary>
    ''' Updates the local copy first, so DeviceName shows the new name even before the device
    ''' answers; nothing here waits for or checks a reply.
    ''' </summary>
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
            ' CInt makes the StringBuilder write digits, not the enum name: PAL goes out as
            ' "VideoType=1", which ApplySettings reads back with Val.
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
        ' Both pairs go in one command, e.g. "SensorEnabled=True", LF, "SensorNC=False", LF, and
        ' CBool in ApplySettings parses these texts back.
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
            ' Only the assignment is locked; the text is built and sent after the lock is
            ' released, from the new array.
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
        ' Both an empty string and Nothing give Nothing, so a Nothing or empty Groups array comes
        ' back as Nothing.
        If String.IsNullOrEmpty(s) Then Return Nothing
        Dim lst As New List(Of stGroup)
        For Each gs As String In s.Split(";"c)
            Dim parts() As String = gs.Split("|"c)
            Dim g As stGroup
            ' Each group text needs a name and a show type, and each address needs five fields, or
            ' the index throws.
            g.GroupName = parts(0)
            ' Val reads the leading number and gives 0 for text without one.
            g.ShowType = CInt(Val(parts(1)))
            Dim macs As New List(Of stMacList)
            For i As Integer = 2 To parts.Length - 1
                Dim f() As String = parts(i).Split(","c)
                Dim m As stMacList
                m.IP = f(0) : m.Port = CUShort(Val(f(1))) : m.ID = f(2) : m.Passwd = f(3) : m.CameraName = f(4)
                macs.Add(m)
            Next
            ' No addresses gives Nothing, not an empty array, which GroupsToText skips.
            g.MacInfo = If(macs.Count > 0, macs.ToArray, Nothing)
            lst.Add(g)
        Next
        Return lst.ToArray
    End Function

    Private Sub ApplySettings(ByVal lines As String)
        ' Lines are split on LF only, the separator SendSetting writes.
        For Each line As String In lines.Split(ControlChars.Lf)
            Dim i As Integer = line.IndexOf("="c)
            ' Skips lines with no "=" or an empty key, including the empty piece after the last
            ' LF.
            If i <= 0 Then Continue For
            ' The value is everything after the first "=", so a value may itself contain "=". Keys
            ' not listed below are ignored.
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
                    ' Uses the same lock as the Groups setter, because this runs on the link
                    ' thread.
                    SyncLock SyncGroupList
                        _Groups = TextToGroups(v)
                    End SyncLock
            End Select
        Next
    End Sub

    Private Sub SendSetting(ByVal ParamArray keyValues() As Object)
        Dim sb As New Text.StringBuilder
        ' Walks the arguments as key, value pairs. With an odd count the last key is dropped: for
        ' 3 arguments the bound is 1, so only index 0 runs.
        For i As Integer = 0 To keyValues.Length - 2 Step 2
            sb.Append(keyValues(i)).Append("=").Append(keyValues(i + 1)).Append(ControlChars.Lf)
        Next
        SendSettingOp(SetOpSet, sb.ToString)
    End Sub

    Private Sub SendSettingOp(ByVal op As Byte, ByVal lines As String)
        ' SendWithParam puts op at data offset 5, which is command byte 17, and the text from 18.
        ' OnCommand reads replies at those same offsets.
        SendWithParam(enumDesc.Cms_Setting, op, Text.Encoding.UTF8.GetBytes(lines))
    End Sub
#End Region

#Region "Connection"
    Private Sub Raise(ByVal act As Action)
        Dim so As System.ComponentModel.ISynchronizeInvoke = SynchronizingObject
        ' Invoke is synchronous, so the link thread waits until the UI handler returns. Without a
        ' SynchronizingObject, handlers run on the calling thread, often the link thread.
        If so IsNot Nothing AndAlso so.InvokeRequired Then
            so.Invoke(act, Nothing)
        Else
            act()
        End If
    End Sub

    ''' <summary>Connects to RemoteIP:RemotePORT on a thread of its own.</summary>
    Public Sub Connect()
        ' Clears the flag that an earlier DisConnect set, so a later drop raises SOCK_CLOSE again.
        _closing = False
        StartLink(RemoteIP, RemotePORT)
    End Sub

    Protected Overrides Sub OnConnected()
        Raise(Sub() RaiseEvent SOCK_CONNECT(Me))
    End Sub

    Protected Overrides Sub OnClosed()
        If Not _closing Then Raise(Sub() RaiseEvent SOCK_CLOSE(Me))
    End Sub

    Protected Overrides Sub OnCommand(ByVal cmd() As Byte)
        ' The data length counts the op byte at 17, hence dataLen - 1 for the text below. Max(0,
        ' ...) keeps an empty reply from giving a negative count.
        Dim dataLen As Integer = DataLength(cmd)
        Select Case cmd(12)
            Case enumDesc.Response_Login
                ' Byte 1 means the login was accepted. Success is not reported yet: the device is
                ' asked for all settings, and LOGIN_STATE(True) waits for that reply.
                If cmd(17) = 1 Then
                    SendSettingOp(SetOpGet, "")
                Else
                    Raise(Sub() RaiseEvent LOGIN_STATE(Me, False))
                End If
            Case enumDesc.Cms_Setting
                ' Replies with any other op are ignored.
                If cmd(17) = SetOpAll Then
                    ApplySettings(Text.Encoding.UTF8.GetString(cmd, 18, Math.Max(0, dataLen - 1)))
                    ' Only the first full reply raises LOGIN_STATE(True); later ones only update
                    ' the fields.
                    If Not _loggedIn Then
                        _loggedIn = True
                        Raise(Sub() RaiseEvent LOGIN_STATE(Me, True))
                    End If
                End If
            Case enumDesc.Response_SsuFrame
                ' The raw byte is stored, so values outside the three enum members can appear.
                SSU_FLAG = cmd(17)
        End Select
    End Sub

    Public Sub LoginDevice(ByVal uid As String, ByVal pwd As String)
        ' Sends the given account, not UID and PWD. SendLogin cuts each string to 32 characters.
        SendLogin(uid, pwd, enumIsRemote.Local, enum_LoginAudioVideo.DisableAudioVideo)
    End Sub

    Public Sub DisConnect()
        ' CloseLink sets _closing first, so the ending link thread skips SOCK_CLOSE.
        CloseLink()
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
        ' The progress event always reports the Monitor type.
        Dim dt As Byte = MySocket.enumTypeID.Monitor
        ' The count is taken before sending starts. With an empty buffer no packet is sent, so the
        ' progress lambda, which divides by count, never runs.
        Dim count As Integer = FW192Buffer.Count
        Raise(Sub() RaiseEvent FWUploadProgress(dt, 0, MacAddress))
        ' Integer percent: with 250 packets, packet 125 gives 50 and packet 1 gives 0. 100 is
        ' reached only if every packet is sent before the link closes.
        SendInBackground(FW192Buffer, Sub(n) Raise(Sub() RaiseEvent FWUploadProgress(dt, n * 100 \ count, MacAddress)))
    End Sub
#End Region
End Class
