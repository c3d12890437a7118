Imports System.Collections.Concurrent
Imports DeviceSetting
Imports DeviceStandIn
Imports DeviceSetting.Tests.DeviceFixture

<Collection("Devices")>
Public Class NvdTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so the queue holds only this test's events; counts
    ''' such as two "login True" depend on that.
    ''' </summary>
    Private ReadOnly events As New ConcurrentQueue(Of String)

    ''' <summary>
    ''' The fixture is not kept. Taking it as a parameter makes xUnit start the shared devices
    ''' before ResetAll runs.
    ''' </summary>
    Public Sub New(ByVal fixture As DeviceFixture)
        StandIn.ResetAll()
    End Sub

    ''' <summary>Connects and logs in on SOCK_CONNECT, as frmConnect does.</summary>
    Private Function Login(ByVal pwd As String) As clsNVD
        Dim nvd As New clsNVD With {.MacAddress = M2, .RemoteIP = "127.0.0.2", .RemotePORT = 34002}
        nvd.SetAccount("admin", pwd)
        ' The login is sent only once the socket reports it is connected, using the account stored
        ' by SetAccount.
        AddHandler nvd.SOCK_CONNECT, Sub(s) s.LoginDevice(s.UID, s.PWD)
        AddHandler nvd.LOGIN_STATE, Sub(s, ok) events.Enqueue("login " & ok)
        AddHandler nvd.SOCK_CLOSE, Sub(s) events.Enqueue("close")
        ' Events are raised on other threads, which is why the queue is a ConcurrentQueue. Each
        ' event is recorded as text for the WaitFor checks.
        AddHandler nvd.FWUploadProgress, Sub(t, r, m) events.Enqueue("progress " & r)
        nvd.Connect()
        Return nvd
    End Function

    <Fact>
    Public Sub Login_WrongThenRight_ReadsTheSettings()
        ' The wrong password must produce "login False" before the right one is tried on a fresh
        ' connection.
        Using nvd = Login("wrong")
            Assert.True(WaitFor(Function() events.Contains("login False")))
        End Using
        Using nvd = Login("1234")
            Assert.True(WaitFor(Function() events.Contains("login True")))
            Assert.Equal("Monitor-2", nvd.DeviceName)
            Assert.Equal(9600, CInt(nvd.BaudRate))
            Assert.Equal(clsNVD.enumVideoType.NTSC, nvd.CMSSettings.VideoType)
            Assert.Equal(clsNVD.enumOutDeviceType.VGA, nvd.OutDeviceType)
            Assert.True(nvd.SupportSensor AndAlso nvd.SupportSpeedMode)
            ' Groups is Nothing while the device holds no groups.
            Assert.Null(nvd.Groups)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_SavedThenReadBackOnReconnect()
        Using nvd = Login("1234")
            Assert.True(WaitFor(Function() events.Contains("login True")))
            nvd.SetDeviceName("Gate")
            ' stCMSSet is replaced as a whole through the property; only VideoType is set.
            nvd.CMSSettings = New clsNVD.stCMSSet With {.VideoType = clsNVD.enumVideoType.PAL}
            nvd.SetSensor(True, True)
            nvd.BaudRate = 2400
            nvd.OutDeviceType = clsNVD.enumOutDeviceType.YPbPr
            nvd.SpeedMode = 1
            Dim g(0) As clsNVD.stGroup
            g(0).GroupName = "Grp0" : g(0).ShowType = 1
            g(0).MacInfo = {New clsNVD.stMacList With {.IP = "127.0.0.3", .Port = 34003, .ID = "admin", .Passwd = "pw", .CameraName = "camera"}}
            nvd.Groups = g
            ' Groups is the last setting sent. The test waits until the device holds it before
            ' disconnecting, so that the reconnect reads saved values.
            Assert.True(WaitFor(Function() StandIn.Find(M2).NvdSettings("Groups") <> ""))
        End Using
        Using nvd = Login("1234")
            ' This is the second successful login in this test's queue.
            Assert.True(WaitFor(Function() events.Where(Function(e) e = "login True").Count = 2))
            Assert.Equal("Gate", nvd.DeviceName)
            Assert.Equal(clsNVD.enumVideoType.PAL, nvd.CMSSettings.VideoType)
            Assert.True(nvd.SensorEnabled AndAlso nvd.SensorNC)
            Assert.Equal(2400, CInt(nvd.BaudRate))
            Assert.Equal(clsNVD.enumOutDeviceType.YPbPr, nvd.OutDeviceType)
            Assert.Equal(1, nvd.SpeedMode)
            Dim m = nvd.Groups(0).MacInfo(0)
            Assert.Equal({"Grp0", "127.0.0.3", "34003", "admin", "pw", "camera"}, {nvd.Groups(0).GroupName, m.IP, m.Port.ToString, m.ID, m.Passwd, m.CameraName})
        End Using
    End Sub

    ''' <summary>Packs an image in the 192-byte packets that frmNVD builds for UpdateFW.</summary>
    Private Shared Sub FillBuffer(ByVal image() As Byte)
        ' data(image.Length + 9) gives image.Length + 10 bytes: byte 0 holds &H18, bytes 6 to 9
        ' the size, and the image starts at 10. A 906-byte image makes 916 bytes in all.
        Dim data(image.Length + 9) As Byte
        data(0) = &H18
        Dim size() As Byte = BitConverter.GetBytes(image.Length)
        ' BitConverter yields the machine's byte order, so on a little-endian machine the reversal
        ' stores the length big-endian: 906 = &H38A becomes 00 00 03 8A.
        Array.Reverse(size)
        Array.Copy(size, 0, data, 6, 4)
        Array.Copy(image, 0, data, 10, image.Length)
        ' FW192Buffer is shared, so it is cleared to keep packets from an earlier image out of
        ' this one.
        clsNVD.FW192Buffer.Clear()
        clsNVD.FW192Buffer.AddRange(clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, data))
    End Sub

    <Fact>
    Public Sub Firmware_TaggedImageSucceeds_UntaggedFails()
        Using nvd = Login("1234")
            Assert.True(WaitFor(Function() events.Contains("login True")))
            ' The image is 900 bytes of 7 followed by the 6 ASCII bytes "TXLPFW", 906 bytes in
            ' all.
            FillBuffer(Enumerable.Repeat(CByte(7), 900).Concat(Text.Encoding.ASCII.GetBytes("TXLPFW")).ToArray)
            nvd.UpdateFW()
            Assert.True(WaitFor(Function() events.Contains("progress 100") AndAlso nvd.SSU_FLAG = clsNVD.enumRC_SSU_Status_Flag.Success))
            ' Progress starts at 0 as well as reaching 100.
            Assert.True(events.Contains("progress 0"))

            FillBuffer(New Byte(899) {})
            ' Setting the flag to -1 keeps the earlier Success from satisfying the next wait.
            nvd.SSU_FLAG = -1
            nvd.UpdateFW()
            Assert.True(WaitFor(Function() nvd.SSU_FLAG = clsNVD.enumRC_SSU_Status_Flag.Failed))
        End Using
        ' The device counts only the tagged image.
        Assert.Equal(1, StandIn.Find(M2).FirmwareImages)
    End Sub

    ''' <summary>
    ''' frmNVD after a login: a port above 65535 is asked for again before any setting is sent, and
    ''' an image whose last chunk is longer than half a packet still goes out in 192-byte packets.
    ''' </summary>
    <Fact>
    Public Sub SettingsWindow_RefusesABadPort_SendsFirmwareIn192BytePackets()
        Dim img As String = IO.Path.GetTempFileName()
        ' 994 bytes plus the 6-byte "TXLPFW" trailer make 1000.
        IO.File.WriteAllBytes(img, Enumerable.Repeat(CByte(7), 994).Concat(Text.Encoding.ASCII.GetBytes("TXLPFW")).ToArray)
        Dim texts As New List(Of String)
        Try
            ' Every message box is answered Yes, and its text is kept in texts.
            Using nvd = Login("1234"), answer = AnswerBoxes(DialogResult.Yes, texts)
                Assert.True(WaitFor(Function() events.Contains("login True")))
                Dim f As New frmNVD
                f.Show(Nothing, nvd)
                ' 70000 is above 65535, the largest port.
                f.Controls.Find("txtDeviceName", True)(0).Text = "Gate" : f.txtIP.Text = "127.0.0.3" : f.txtPort.Text = "70000"
                f.txtUID.Text = "admin" : f.txtPWD.Text = "pw" : f.txtConfirm.Text = "pw"
                f.btnSave.PerformClick()
                ' The only box shown carries lblMsg3's text, so the save stopped at the port.
                Assert.Equal({f.lblMsg3.Text}, texts.ToArray)

                f.txtFW.Text = img
                f.btnUpdate.PerformClick()
                Assert.True(clsNVD.FW192Buffer.All(Function(p) p.Length = 192))
                ' Progress reaches the window on its own thread, so this one keeps pumping.
                Assert.True(WaitFor(Function()
                                        Application.DoEvents()
                                        Return texts.Contains(f.lblMsg12.Text)
                                    End Function, 20000))
            End Using
            ' The name typed before the refused save never reached the device.
            Assert.Equal("Monitor-2", StandIn.Find(M2).Names(0))
        Finally
            IO.File.Delete(img)
        End Try
    End Sub

    ''' <summary>Connect for a type other than a Monitor starts the remote client with the account.</summary>
    <Fact>
    Public Sub Connect_OtherTypes_StartTheRemoteClientWithTheAccountAsOneArgument()
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "RemoteCMS")
        IO.Directory.CreateDirectory(dir)
        ' The client is copied into RemoteCMS, where its log is looked for below.
        IO.File.Copy(IO.Path.Combine(Application.StartupPath, "RemoteCMSClient.exe"), IO.Path.Combine(dir, "RemoteCMSClient.exe"), True)
        Dim log As String = IO.Path.Combine(dir, "RemoteCMSClient.log")
        IO.File.Delete(log)
        Dim f As New frmConnect
        f.ShowDialog(Nothing, MySocket.enumTypeID.VideoServer, S3, "127.0.0.3", 34003)
        ' Quotes, a space and a trailing backslash check that the account reaches the client
        ' unchanged as one argument.
        f.txtUID.Text = "my ""user"""
        f.txtPWD.Text = "p w\"
        f.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("logo="), 10000))
        ' The whole argument is a single line of semicolon-separated pairs, with the logo type
        ' last.
        Assert.Equal({"ip=127.0.0.3;port=34003;username=my ""user"";password=p w\;logo=" & basPublic.myLogoType.ToString}, IO.File.ReadAllLines(log))
    End Sub
End Class
