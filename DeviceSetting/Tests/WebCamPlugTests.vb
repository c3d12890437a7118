Imports System.Collections.Concurrent
Imports System.Threading
Imports DeviceSetting
Imports DeviceStandIn
Imports DeviceSetting.Tests.DeviceFixture

<Collection("Devices")>
Public Class WebCamPlugTests
    Private fx As DeviceFixture
    Private ReadOnly events As New ConcurrentQueue(Of String)

    Public Sub New(ByVal fixture As DeviceFixture)
        fx = fixture
        StandIn.ResetAll()
    End Sub

    ''' <summary>Connects as frmSetting does, recording each event as text.</summary>
    Private Function Open(ByVal mac As String, ByVal ip As String, ByVal port As Integer, Optional ByVal ch As Integer = 1) As ClassWebCamPlug
        ' ChMAX is the channel count, 1 unless the caller gives another.
        Dim cam As New ClassWebCamPlug With {.MacAddress = mac, .ChMAX = ch}
        AddHandler cam.LOGIN_STATE, Sub(s, m, ok) events.Enqueue("login " & ok)
        AddHandler cam.CameraNameAck, Sub(s, n, c) events.Enqueue("name " & c & " " & n)
        AddHandler cam.SOCK_CLOSE, Sub(s, m) events.Enqueue("close")
        AddHandler cam.EvnFwUpdateFLAG, Sub(s, m, f) events.Enqueue("flag " & f.ToString)
        AddHandler cam.EvnCurFwIndex, Sub(s, m, i) events.Enqueue("index " & i)
        ' Video is disabled, so only the control connection is opened.
        cam.Connect(ip, port, ClassWebCamPlug.enumVideoSelect.Disable_Video_Stream)
        Return cam
    End Function

    ''' <summary>
    ''' Waits up to 5 seconds for an event with exactly this text.
    ''' </summary>
    Private Function Seen(ByVal e As String) As Boolean
        Return WaitFor(Function() events.Contains(e))
    End Function

    <Fact>
    Public Sub Login_BringsNameAndVersion_UpdateNameIsReadBack()
        Using cam = Open(S3, "127.0.0.3", 34003)
            Assert.True(Seen("login True"))
            ' The name event gives the channel first, then the name.
            Assert.True(Seen("name 0 Server-3"))
            Assert.Equal("4.3.0.63t34_r4984_00001_16mf_128mz", cam.GetFwVer)
            Assert.True(cam.IsConnected AndAlso cam.LoginOK)
            cam.SetCamName(0, "Lobby")
            ' SetCamName is answered with a name event carrying the new name.
            Assert.True(Seen("name 0 Lobby"))
        End Using
        Using cam = Open(S3, "127.0.0.3", 34003)
            Assert.True(Seen("login True"))
            ' A second connection reports "name 0 Lobby" again, making two in the queue, so the
            ' name was stored on the device.
            Assert.True(WaitFor(Function() events.Where(Function(e) e = "name 0 Lobby").Count = 2))
        End Using
    End Sub

    <Fact>
    Public Sub WrongAccount_IsRefused_AndNoListenerCloses()
        Using cam = Open(M2, "127.0.0.2", 34002)
            ' Open sets no account. M2 refuses the login, and the socket closes.
            Assert.True(Seen("login False"))
            Assert.True(Seen("close"))
            Assert.False(cam.LoginOK)
        End Using
        events.Enqueue("-")
        ' Nothing listens on 34099, so the connection only closes.
        Using cam = Open(S3, "127.0.0.3", 34099)
            Assert.True(Seen("close"))
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareUpdate_ValidImage_ReportsOkThenReboots()
        Dim img As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(img, Enumerable.Repeat(CByte(&H5A), 1000).Concat(Text.Encoding.ASCII.GetBytes("TXLPFW")).ToArray)
        Try
            ' MakeFwPacks reads the file into CurFw.lstFwVer as packets, and the test checks that
            ' it succeeded.
            Assert.True(basPublic.CurFw.MakeFwPacks(img))
            Using cam = Open(S3, "127.0.0.3", 34003)
                Assert.True(Seen("login True"))
                cam.FwUpdate()
                ' The index reaches the packet count, meaning every packet was sent.
                Assert.True(Seen("index " & basPublic.CurFw.lstFwVer.Count))
                Assert.True(Seen("flag SsuFlagOK"))
                ' After SsuFlagOK the device closes the connection.
                Assert.True(Seen("close"))
            End Using
            Assert.Equal(1, StandIn.Find(S3).FirmwareImages)
        Finally
            IO.File.Delete(img)
        End Try
    End Sub

    <Fact>
    Public Sub FirmwareUpdate_ImageWithoutTrailer_ReportsFwErr()
        ' data(1009) gives 1010 bytes: byte 0, then the size at 6 to 9 (1000 = &H3E8), then 1000
        ' zero bytes with no "TXLPFW" trailer.
        Dim data(1009) As Byte
        data(0) = ClassWebCamPlug.Desc_Firmware
        data(9) = &HE8 : data(8) = &H3 ' 1000 bytes of image, big-endian at 6-9
        ' The packets are set directly, without going through MakeFwPacks, so the image can lack
        ' the trailer.
        basPublic.CurFw.lstFwVer = clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, data)
        Using cam = Open(V4, "127.0.0.4", 34004)
            Assert.True(Seen("login True"))
            cam.FwUpdate()
            Assert.True(Seen("flag SsuFlagFWERR"))
            ' A refused image leaves the connection open, unlike a successful update.
            Assert.True(cam.IsConnected)
        End Using
        Assert.Equal(0, StandIn.Find(V4).FirmwareImages)
    End Sub

    <Fact>
    Public Sub EEProm_BothTablesReachTheDevice()
        Using cam = Open(S3, "127.0.0.3", 34003)
            Assert.True(Seen("login True"))
            ' The device counts each SetEE call, so the wait below expects 2.
            cam.SetEE(ClassWebCamPlug.enumEEProm.EEPromInit, {0, 0, 0})
            cam.SetEE(ClassWebCamPlug.enumEEProm.EEPromUserDefConfig, {0, 0, &HC, &H4A})
            Assert.True(WaitFor(Function() StandIn.Find(S3).EEPromWrites = 2))
        End Using
    End Sub

    ''' <summary>Packets still buffered when the next chunk arrives are read in order.</summary>
    <Fact>
    Public Sub Tx192Buf_PacketsLeftInTheBuffer_SurviveTheNextChunk()
        ' Wraps a 6-byte payload that starts with desc and takes its first packet. In what GetCmd
        ' returns, byte 12 holds that desc.
        Dim pack = Function(desc As Byte) clsTx192Buf.Create192Pack(clsTx192Buf.enumStrmIndex.Ch_0_0, {desc, 0, 0, 0, 0, 1})(0)
        Using buf As New clsTx192Buf
            ' Two packets are written in one chunk, so the second stays buffered after the first
            ' GetCmd.
            buf.Write(pack(&H51).Concat(pack(&H52)).ToArray)
            Assert.Equal(&H51, CInt(buf.GetCmd(False)(12)))
            ' The third packet arrives while the second is still waiting.
            buf.Write(pack(&H53))
            Assert.Equal(&H52, CInt(buf.GetCmd(False)(12)))
            Assert.Equal(&H53, CInt(buf.GetCmd(False)(12)))
        End Using
    End Sub

    ''' <summary>
    ''' Import and Write, and Ctrl+F12's name-to-MAC: clsSetNameMgr names the device over TCP, then
    ''' sets its address by UDP through frmMain.IBroadcast, on a window's thread as in the program.
    ''' That thread may register another device while a device's thread is finishing.
    ''' </summary>
    <Fact>
    Public Sub SetNameMgr_NamesOverTcp_ThenSetsTheAddressByUdp()
        Dim form As Form = Nothing
        ' Set by the window thread once all three devices have been queued.
        Dim ready As New ManualResetEvent(False)
        ' clsSetNameMgr runs on a window thread with a message loop, so an STA thread runs
        ' Application.Run for it.
        Dim ui As New Thread(
            Sub()
                form = New Form
                Dim lv As New ListView
                form.Controls.Add(lv)
                AddHandler form.Shown,
                    Sub()
                        ' The manager sends UDP through frmMain's IBroadcast, so the fixture's
                        ' socket is put there.
                        Global.DeviceSetting.My.MyProject.Forms.frmMain.IBroadcast = fx.Sock
                        Dim item As ListViewItem = lv.Items.Add("Server-3")
                        item.SubItems.AddRange({S3, "34033", "127.0.0.33", "127.0.0.1", "0", "", "", "255.255.255.0"})
                        Dim mgr As New clsSetNameMgr
                        mgr.AddSetName(S3, MySocket.enumTypeID.VideoServer, "127.0.0.3", 34003, 1, "Imported", item, True, lv)
                        ' H5 has 2 channels, an empty name and no row. The check below expects
                        ' names 0040A2000005 and 0140A2000005 on its two channels.
                        mgr.AddSetName(H5, MySocket.enumTypeID.HC_FOR_HC70, "127.0.0.5", 34005, 2, "", Nothing, False, Nothing)
                        mgr.pbr = New ProgressBar With {.Maximum = 10}
                        form.Controls.Add(mgr.pbr)
                        mgr.START()
                        ' U6 is added 1.5 seconds after START, while the earlier devices may still
                        ' be in progress.
                        Thread.Sleep(1500)
                        mgr.AddSetName(U6, MySocket.enumTypeID.UMT100, "127.0.0.6", 34006, 1, "", Nothing, False, Nothing)
                        ready.Set()
                    End Sub
                Application.Run(form)
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Try
            Assert.True(ready.WaitOne(10000))
            Dim d As Device = StandIn.Find(S3)
            Assert.True(WaitFor(Function() d.Names(0) = "Imported" AndAlso d.IP = "127.0.0.33" AndAlso d.Port = 34033 AndAlso d.Locked, 10000))
            Dim h As Device = StandIn.Find(H5)
            Assert.True(WaitFor(Function() h.Names(0) = "0040A2000005" AndAlso h.Names(1) = "0140A2000005"))
        Finally
            ' The form is closed on its own thread through BeginInvoke, and Join waits at most 5
            ' seconds.
            form.BeginInvoke(Sub() form.Close())
            ui.Join(5000)
        End Try
    End Sub
End Class
