' Changes a device's network settings over HTTP and then restarts its network. CGI_SetIP sends an
' asynchronous tcpip_setting.cgi request to the device's current address with the given
' credentials. Only if that request succeeds does its callback send the restart request to the
' same address. Both callbacks log the reply, and any failure appears in a message box.
Imports System.Net

Public Class clsCGI_IpSet

    ''' <summary>
    ''' set ip by cgi cmd
    ''' </summary>
    Public Shared Sub CGI_SetIP(oldIP As String, IsDHCP As Boolean, newIP As String, SubMask As String, GateWay As String, uid As String, pwd As String)
        Dim cmdStr As String = ""
        ' DHCP=101 turns on DHCP and sends no address fields. DHCP=102 carries the static address,
        ' mask and gateway, which are put into the URL exactly as given, with no checking or
        ' encoding.
        If IsDHCP Then
            Dim cgi As String = "http://@oldIP/cgi-bin/tcpip_setting.cgi?ID=1&DHCP=101"
            cgi = cgi.Replace("@oldIP", oldIP)
            cmdStr = cgi
        Else
            Dim cgi As String = "http://@oldIP/cgi-bin/tcpip_setting.cgi?ID=1&DHCP=102&IPADDR=@newIP&SUBMASK=@SubMask&GATEWAY=@GateWay"
            cgi = cgi.Replace("@oldIP", oldIP)
            cgi = cgi.Replace("@newIP", newIP)
            cgi = cgi.Replace("@SubMask", SubMask)
            cgi = cgi.Replace("@GateWay", GateWay)
            cmdStr = cgi
        End If

        Dim request As WebRequest = WebRequest.Create(cmdStr)
            request.Credentials = New NetworkCredential(uid, pwd)
            ' The state array holds the request, the address and the credentials in this fixed
            ' order, because the callback reads them back by position to build the restart
            ' request.
            request.BeginGetResponse(New AsyncCallback(AddressOf CGISetIP_Callback), New Object() {request, oldIP, uid, pwd})
    End Sub
    Private Shared Sub CGISetIP_Callback(state As IAsyncResult)
        Dim para As Array = state.AsyncState
        Dim request As WebRequest = para(0)
        Dim oldIP As String = para(1)
        Dim uid As String = para(2)
        Dim pwd As String = para(3)
        ' Any exception returns before CamReboot, so the restart is sent only after the settings
        ' request has succeeded.
        Try
            request.EndGetResponse(state)
            Dim response As HttpWebResponse = request.GetResponse()
            Console.WriteLine("CGISetIP_Callback {0}, {1}", response.StatusCode, response.ResponseUri.Query)
            request.Abort()
            response.Close()
            '重新啟動設備
            CamReboot(oldIP, uid, pwd)
        Catch ex As Exception
            MsgBox($"{oldIP}, {ex.Message}")
            Return
        End Try
    End Sub
    ''' <summary>
    ''' cam reboot
    ''' </summary>
    Private Shared Sub CamReboot(oldIP As String, uid As String, pwd As String)
        Dim cgi As String = "http://@oldIP/cgi-bin/tcpip_setting.cgi?ID=1&NETRESTART=6850"
        cgi = cgi.Replace("@oldIP", oldIP)
        Dim cmdStr As String = cgi


        Dim request As WebRequest = WebRequest.Create(cmdStr)
        request.Credentials = New NetworkCredential(uid, pwd)
        ' Here the state is only the request, which is the single object Reboot_Callback reads
        ' back.
        request.BeginGetResponse(New AsyncCallback(AddressOf Reboot_Callback), request)
    End Sub
    Private Shared Sub Reboot_Callback(state As IAsyncResult)
        Dim request As WebRequest = state.AsyncState
        Try
            request.EndGetResponse(state)
            Dim response As HttpWebResponse = request.GetResponse()
            Console.WriteLine("Reboot_Callback {0}, {1}", response.StatusCode, response.ResponseUri.Query)
            request.Abort()
            response.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
    End Sub
End Class
