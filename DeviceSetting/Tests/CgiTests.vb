Imports DeviceSetting
Imports DeviceStandIn
Imports DeviceSetting.Tests.DeviceFixture

<Collection("Devices")>
Public Class CgiTests
    ''' <summary>
    ''' Shared by the whole "Devices" collection; xUnit builds a new CgiTests for each test, so this
    ''' constructor runs StandIn.ResetAll before every test.
    ''' </summary>
    Private fx As DeviceFixture

    Public Sub New(ByVal fixture As DeviceFixture)
        fx = fixture
        StandIn.ResetAll()
    End Sub

    <Fact>
    Public Sub CgiSetIP_StaticThenDhcp_TheNextQueryShowsIt()
        Dim d As Device = StandIn.Find(U6)
        ' The boolean picks DHCP, so False here gives a static address. The change reaches the
        ' device asynchronously, so the test polls it for up to 5 seconds instead of reading it at
        ' once.
        clsCGI_IpSet.CGI_SetIP("127.0.0.6", False, "127.0.0.36", "255.255.0.0", "127.0.0.1", "admin", CamPwd)
        Assert.True(WaitFor(Function() d.IP = "127.0.0.36"))
        ' Dev only reads the shared device list, which changes only on a new query, so Requery
        ' must run first.
        fx.Requery()
        Assert.Equal("127.0.0.36", Dev(U6).IP)
        Assert.Equal("255.255.0.0", Dev(U6).SubMask)
        Assert.Equal("127.0.0.1", Dev(U6).StaticGateway)
        ' A static address shows up in the query answers as a DHCP timeout of 0.
        Assert.Equal(0, Dev(U6).DhcpTimeOut)

        clsCGI_IpSet.CGI_SetIP("127.0.0.36", True, "", "", "", "admin", CamPwd)
        Assert.True(WaitFor(Function() d.IP = "127.0.0.6" AndAlso d.DhcpTimeOut > 0))
    End Sub

    ''' <summary>A wrong account gets 401; the callback reports it in a message box.</summary>
    <Fact>
    Public Sub CgiSetIP_WrongAccount_ChangesNothing()
        Dim d As Device = StandIn.Find(U6)
        clsCGI_IpSet.CGI_SetIP("127.0.0.6", False, "127.0.0.46", "255.255.0.0", "127.0.0.1", "admin", "wrong")
        ' Nothing signals a refused request, so the test waits a fixed 2 seconds before checking
        ' that no field moved.
        Threading.Thread.Sleep(2000)
        Assert.Equal("127.0.0.6", d.IP)
        Assert.Equal("127.0.0.6", d.StaticIP)
        ' 30 is the DHCP timeout U6 has after ResetAll.
        Assert.Equal(30, d.DhcpTimeOut)
    End Sub

    ''' <summary>The dialog's address boxes take a cleared new address and pasted text.</summary>
    <Fact>
    Public Sub CgiDialog_ClearedAddressOrPastedText_StaysUsable()
        ' Calls Control's protected On... methods by reflection, firing Validated and Validating
        ' as a focus change would, without showing the dialog.
        Dim raise = Sub(c As Control, name As String, e As EventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
        Using dlg As New frmCGI_SetIP
            dlg.txtGateWay.IPAddr = "127.0.0.1"
            dlg.txtNewIP.IPAddr = ""
            raise(dlg.txtNewIP, "OnValidated", EventArgs.Empty)
            Assert.Equal("127.0.0.1", dlg.txtGateWay.IPAddr)

            dlg.txtNewIP.txtBox0.Text = "7x"
            raise(dlg.txtNewIP.txtBox0, "OnValidating", New ComponentModel.CancelEventArgs)
            ' "7x" in the first box is read as 7, and the boxes that were cleared read as 0, so
            ' the address becomes 7.0.0.0.
            Assert.Equal("7.0.0.0", dlg.txtNewIP.IPAddr)
        End Using
    End Sub
End Class
