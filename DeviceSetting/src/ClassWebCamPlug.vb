''' <summary>
''' One TCP connection to a camera device, through clsTxLink's 192-byte TLXP packets. After the
''' socket connects it logs in by itself with the default account unless a SOCK_CONNECT handler
''' did, and a good login brings the firmware version and the camera names. Events come on the
''' socket's thread.
''' </summary>
Public Class ClassWebCamPlug
    Inherits clsTxLink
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

    ''' <summary>The camera account, from the DeviceUid and DevicePwd settings.</summary>
    Public Shared ReadOnly DefaultUid As String = System.Configuration.ConfigurationManager.AppSettings("DeviceUid")
    Public Shared ReadOnly DefaultPwd As String = System.Configuration.ConfigurationManager.AppSettings("DevicePwd")

    Public Event LOGIN_STATE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean)
    Public Event CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
    Public Event SOCK_CONNECT(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Public Event SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Public Event EvnFwUpdateFLAG(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal UpdateFLAG As enumSsuFlag)
    Public Event EvnCurFwIndex(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal CurFwIndex As Integer)

    Public ChMAX As Integer = 1

    Private _loginSent As Boolean
    Private _LoginOK As Boolean
    Private _FwVer As String = ""

    Public ReadOnly Property LoginOK As Boolean
        Get
            Return _LoginOK
        End Get
    End Property

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return _stream IsNot Nothing AndAlso Not _closing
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
        StartLink(ip, port)
    End Sub

    Protected Overrides Sub OnConnected()
        RaiseEvent SOCK_CONNECT(Me, MacAddress)
        If Not _loginSent Then LoginDevice(DefaultUid, DefaultPwd, enumIsRemote.Local, enum_LoginAudioVideo.DisableAudioVideo)
    End Sub

    Protected Overrides Sub OnClosed()
        _LoginOK = False
        If Not _closing Then RaiseEvent SOCK_CLOSE(Me, MacAddress)
    End Sub

    Protected Overrides Sub OnCommand(ByVal cmd() As Byte)
        Dim dataLen As Integer = DataLength(cmd)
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

    Public Sub LoginDevice(ByVal uid As String, ByVal pwd As String, ByVal isRemote As enumIsRemote, ByVal av As enum_LoginAudioVideo)
        _loginSent = True
        SendLogin(uid, pwd, isRemote, av)
    End Sub

    ''' <summary>Asks for the name of every channel; each answer raises CameraNameAck.</summary>
    Public Sub GetName()
        For ch As Integer = 0 To ChMAX - 1
            Send(New Byte() {enumDesc.Get_CameraName, 0, 0, 0, 0, CByte(ch)})
        Next
    End Sub

    Public Sub SetCamName(ByVal ch As Integer, ByVal name As String)
        SendWithParam(enumDesc.Set_CameraName, CByte(ch), Text.Encoding.UTF8.GetBytes(name))
    End Sub

    ''' <summary>
    ''' Sends CurFw.lstFwVer on a thread of its own, raising EvnCurFwIndex with the count sent.
    ''' </summary>
    Public Sub FwUpdate()
        SendInBackground(CurFw.lstFwVer, Sub(n) RaiseEvent EvnCurFwIndex(Me, MacAddress, n))
    End Sub

    Public Sub SetEE(ByVal kind As enumEEProm, ByVal data() As Byte)
        SendWithParam(Desc_SetEEProm, kind, data)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseLink()
    End Sub
End Class
