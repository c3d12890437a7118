''' <summary>
''' A dialog that edits the network settings of the device selected in frmMain's list: IP, gateway,
''' subnet mask, port, DHCP or static mode, DNS registration, user and password, baud rate and
''' camera name. Load copies the device's current values from frmMain's labels and list row into the
''' fields. It then opens a ClassWebCamPlug connection, and that connection's login, name and
''' socket-close events fill and enable the camera-name controls. The apply buttons send their
''' change through frmMain.IBroadcast or the frmCGI_SetIP dialog, set frmMain.IsModify and close the
''' form; the IP button first runs checkKeyInIP and checkNetworkSegmentOK. _Dev is shared by the UI
''' thread and the device event handlers under the _SyncDev lock, and is unhooked and disposed when
''' the form closes.
''' </summary>
Public Class frmSetting
    ''' <summary>
    ''' Screen offset between the cursor and the form's top-left corner. It is recorded on MouseDown
    ''' over the title and subtracted on MouseMove, so the form follows the drag.
    ''' </summary>
    Public OffsetPoint As Point

    ''' <summary>
    ''' Lock taken around every use of _Dev, so the login handler, the rename button and FormClosing
    ''' never work on it at the same time.
    ''' </summary>
    Private _SyncDev As New Object
    ''' <summary>
    ''' Device connection created in Load and used only to read and write the camera name; it is
    ''' Nothing before Load and after FormClosing.
    ''' </summary>
    Private _Dev As ClassWebCamPlug = Nothing
    ''' <summary>
    ''' Delegate types matching the device event handler signatures, used to re-run those handlers
    ''' on the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub ivkLoginState(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean)
    Private Delegate Sub ivk_Dev_CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
    Private Delegate Sub ivk_Dev_SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)

    Private Sub frmSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Handlers are removed before Dispose and inside the lock, so no device event can reach
        ' the form once the connection is released.
        SyncLock _SyncDev
            If IsNothing(_Dev) = False Then
                DelEvnHandler(_Dev)
                _Dev.Dispose()
                _Dev = Nothing
            End If
        End SyncLock
    End Sub

    Private Sub CheckEnterprise()
        If IsEnterprise = True Then
            lblTitle.Text = frmMain.lblMsg0.Text + " v" + Application.ProductVersion + "  Enterprise"
            Dim txtG As TextBox, txtM As TextBox
            ' Only indexes 0 to 2 of the gateway and mask fields are unlocked here; index 3 keeps
            ' its designer state.
            For i As Integer = 0 To 2
                ' Trim(i) turns the loop integer into the name suffix, so these lookups need the
                ' controls to sit directly in pnlLock under those exact names.
                txtG = pnlLock.Controls("txtGateway_" + Trim(i))
                txtM = pnlLock.Controls("txtSubMask_" + Trim(i))

                txtG.ReadOnly = False
                txtG.ForeColor = Color.Black
                txtG.BackColor = Color.White

                txtM.ReadOnly = False
                txtM.ForeColor = Color.Black
                txtM.BackColor = Color.White
            Next
        Else
            lblTitle.Text = frmMain.lblMsg0.Text + " v" + Application.ProductVersion + "  General"
        End If
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckEnterprise()
        LoadLogoSmallImage(picLogo)

        lblDataType.Text = frmMain.lblDataType.Text
        lblDataIP.Text = frmMain.lblDataIP.Text
        lblDataPort.Text = frmMain.lblDataPort.Text
        lblDataMAC.Text = frmMain.lblDataMAC.Text
        lblDataStaticIP.Text = frmMain.lblDataStaticIP.Text
        lblDataDhcpTimeout.Text = frmMain.lblDataDhcpTimeout.Text
        lblDataDeafultGateway.Text = frmMain.lblDataDeafultGateway.Text
        lblDataDeafultSubMask.Text = frmMain.lblDataDeafultSubMask.Text

        ' Setting Checked here also fires rdoDHCP_CheckedChanged, which sets pnlLock.Enabled to
        ' the same value.
        If GetIpIsLock() = True Then  '-- 判斷是啥是手動設定，DHCP或Static
            rdoDHCP.Checked = False
            rdoStatic.Checked = True
            pnlLock.Enabled = True
        Else
            rdoDHCP.Checked = True
            rdoStatic.Checked = False
            pnlLock.Enabled = False
        End If

        ' The DNS controls stay disabled when frmMain has no DNS value; otherwise "YES" selects
        ' index 0 and any other text selects index 1.
        btnDNSRegister.Enabled = If(frmMain.lblDataDNSRegister.Text.Trim = "", False, True)
        cbxDNSRegister.Enabled = If(frmMain.lblDataDNSRegister.Text.Trim = "", False, True)
        If frmMain.lblDataDNSRegister.Text.Trim <> "" Then
            cbxDNSRegister.SelectedIndex = IIf(frmMain.lblDataDNSRegister.Text = "YES", 0, 1)
        End If

        ' The static IP is preferred when it splits into exactly four parts; otherwise the current
        ' IP is used. Writing txtIP_0 to txtIP_2 fires txtIP_TextChanged, which copies them into
        ' the gateway fields before the gateway block below runs.
        Dim IpLocked() As String = Split(lblDataStaticIP.Text, ".", -1, CompareMethod.Text)
        Dim IpNormal() As String = Split(lblDataIP.Text, ".", -1, CompareMethod.Text)
        If IpLocked.Length = 4 Then
            txtIP_0.Text = IpLocked(0)
            txtIP_1.Text = IpLocked(1)
            txtIP_2.Text = IpLocked(2)
            txtIP_3.Text = IpLocked(3)
        Else
            txtIP_0.Text = IpNormal(0)
            txtIP_1.Text = IpNormal(1)
            txtIP_2.Text = IpNormal(2)
            txtIP_3.Text = IpNormal(3)
        End If

        If lblDataDeafultGateway.Text.Trim = "" Then
            txtGateway_0.Text = IpNormal(0)
            txtGateway_1.Text = IpNormal(1)
            txtGateway_2.Text = IpNormal(2)
            txtGateway_3.Text = 254
        Else
            Dim IpGateway() As String = Split(lblDataDeafultGateway.Text, ".", -1, CompareMethod.Text)
            If IpGateway.Length = 4 Then
                txtGateway_0.Text = IpGateway(0)
                txtGateway_1.Text = IpGateway(1)
                txtGateway_2.Text = IpGateway(2)
                txtGateway_3.Text = IpGateway(3)
            End If
        End If


        Dim IpSubMask() As String = Split(lblDataDeafultSubMask.Text, ".")
        txtSubMask_0.Text = IpSubMask(0)
        txtSubMask_1.Text = IpSubMask(1)
        txtSubMask_2.Text = IpSubMask(2)
        txtSubMask_3.Text = IpSubMask(3)


        ' The current port fills the editable field and is also the port used for the connection
        ' below.
        txtNewPort.Text = frmMain.lblDataPort.Text
        ' The type ID is the number before the first colon of the type label, e.g. "5:..." gives
        ' 5.
        Dim enumTypeID As MySocket.enumTypeID = CInt(Split(lblDataType.Text, ":")(0))
        Select Case enumTypeID
            Case MySocket.enumTypeID.ValvoviaDC603, MySocket.enumTypeID.ValvoviaDC603G
                gbxBaudrate.Visible = True
                ' The baud rate comes from column 15 of the selected row; a blank value keeps the
                ' combo box's designer text.
                If frmMain.lvwDevices.SelectedItems.Count > 0 Then
                    Dim Baudrate As String = frmMain.lvwDevices.SelectedItems.Item(0).SubItems(15).Text
                    If (String.IsNullOrEmpty(Baudrate) = False) Then
                        cbxBaudrate.Text = Baudrate
                    End If
                End If
            Case Else
                gbxBaudrate.Visible = False
        End Select

        ' The MAC address is set and the handlers are attached before Connect, so events raised
        ' while connecting reach this form.
        _Dev = New ClassWebCamPlug
        _Dev.MacAddress = lblDataMAC.Text
        AddEvnHandler(_Dev)
        _Dev.Connect(lblDataIP.Text, Integer.Parse(txtNewPort.Text), ClassWebCamPlug.enumVideoSelect.Disable_Video_Stream)
    End Sub

#Region "RALVELIO_Client相關"
    ''' <summary>
    ''' Each AddHandler here is paired with a RemoveHandler in DelEvnHandler.
    ''' </summary>
    Private Sub AddEvnHandler(ByVal newDev As ClassWebCamPlug)
        AddHandler newDev.LOGIN_STATE, New ClassWebCamPlug.LOGIN_STATEEventHandler(AddressOf Dev_LOGIN_STATE)
        AddHandler newDev.CameraNameAck, New ClassWebCamPlug.CameraNameAckEventHandler(AddressOf Dev_CameraNameAck)
        AddHandler newDev.SOCK_CLOSE, New ClassWebCamPlug.SOCK_CLOSEEventHandler(AddressOf Dev_SOCK_CLOSE)
    End Sub

    ''' <summary>
    ''' A fresh delegate can remove the handler because VB matches delegates by target object and
    ''' method.
    ''' </summary>
    Private Sub DelEvnHandler(ByVal Dev As ClassWebCamPlug)
        RemoveHandler Dev.LOGIN_STATE, New ClassWebCamPlug.LOGIN_STATEEventHandler(AddressOf Dev_LOGIN_STATE)
        RemoveHandler Dev.CameraNameAck, New ClassWebCamPlug.CameraNameAckEventHandler(AddressOf Dev_CameraNameAck)
        RemoveHandler Dev.SOCK_CLOSE, New ClassWebCamPlug.SOCK_CLOSEEventHandler(AddressOf Dev_SOCK_CLOSE)
    End Sub

    Private Sub Dev_LOGIN_STATE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean)
        ' Device events can arrive off the UI thread, so they are re-run through Invoke before
        ' touching controls. As for the other events, an Invoke that fails because the form is
        ' closing is ignored.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New ivkLoginState(AddressOf Dev_LOGIN_STATE), New Object() {sender, MacAddr, LoginOk})
            Catch ex As Exception
            End Try
        Else
            ' After a successful login, GetName asks the device for its name; the reply arrives
            ' through Dev_CameraNameAck, which fills txtCamName.
            SyncLock _SyncDev
                If IsNothing(_Dev) = False AndAlso _Dev.IsConnected = True AndAlso _Dev.LoginOK = True Then
                    _Dev.GetName()
                End If
            End SyncLock
            ' Renaming is possible only while the last login event reported success.
            btnUpdateName.Enabled = LoginOk
        End If
    End Sub

    ''' <summary>
    ''' The Try covers both the Invoke and the text update, so a failure on either thread is
    ''' dropped. chNo is not used.
    ''' </summary>
    Private Sub Dev_CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_CameraNameAck(AddressOf Dev_CameraNameAck), New Object() {sender, CameraName, chNo})
            Else
                txtCamName.Text = CameraName
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Dev_SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_SOCK_CLOSE(AddressOf Dev_SOCK_CLOSE), New Object() {sender, MacAddr})
            Else
                ' After the socket closes, only another successful login event re-enables
                ' renaming.
                btnUpdateName.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the selected row's StateImageIndex is 1 or its column 6 reads "0", and
    ''' False when no row is selected.
    ''' </summary>
    Private Function GetIpIsLock() As Boolean
        Dim res As Boolean = False
        With frmMain.lvwDevices
            Dim lvitem As ListViewItem
            If .SelectedItems.Count > 0 Then
                lvitem = .SelectedItems(0)
                If lvitem.StateImageIndex = 1 OrElse lvitem.SubItems(6).Text = "0" Then
                    '-- 被Lock
                    res = True
                Else
                    res = False
                End If
            End If
        End With
        Return res
    End Function

    Private Sub txtUsr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUsr.KeyDown
        ' Enter moves to the password field with its text selected.
        If e.KeyCode = Keys.Enter Then
            txtPass.SelectAll()
            txtPass.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only backspace (8) and ASCII 0-9, A-Z and a-z pass. Other characters are blanked through
    ''' KeyChar rather than marked Handled, and txtPass applies the same rule.
    ''' </summary>
    Private Sub txtUsr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsr.KeyPress
        If Asc(e.KeyChar) = 8 Then Return
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or _
            Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90 Or _
            Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then Return
        e.KeyChar = Nothing
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        If Asc(e.KeyChar) = 8 Then Return
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or _
            Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90 Or _
            Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then Return
        e.KeyChar = Nothing
    End Sub

    ''' <summary>
    ''' Focus is pulled back while an octet is empty or above 255. txtGateway_3 also has its own
    ''' LostFocus handler, which fills an empty value with "0".
    ''' </summary>
    Private Sub txtIP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP_0.LostFocus, txtIP_1.LostFocus, txtIP_2.LostFocus, txtIP_3.LostFocus, txtGateway_0.LostFocus, txtGateway_1.LostFocus, txtGateway_2.LostFocus, txtGateway_3.LostFocus, txtSubMask_0.LostFocus, txtSubMask_1.LostFocus, txtSubMask_2.LostFocus, txtSubMask_3.LostFocus
        Dim txt As TextBox = sender
        If txt.Text.Trim = "" OrElse Val(txt.Text.Trim) > 255 Then
            txt.Focus()
            txt.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Digits and backspace pass; any other key is dropped by setting Handled.
    ''' </summary>
    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP_0.KeyPress, txtIP_1.KeyPress, txtIP_2.KeyPress, txtIP_3.KeyPress, txtGateway_0.KeyPress, txtGateway_1.KeyPress, txtGateway_2.KeyPress, txtGateway_3.KeyPress, txtSubMask_0.KeyPress, txtSubMask_1.KeyPress, txtSubMask_2.KeyPress, txtSubMask_3.KeyPress
        Dim txt As TextBox = sender
        Dim i As Integer = Asc(e.KeyChar)
        If i = 8 Then Return
        If 48 <= i AndAlso i <= 57 Then Return
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Checks the IP, gateway and mask at each index in that order; the first bad field gets focus
    ''' and selection, and the function returns False.
    ''' </summary>
    Private Function checkKeyInIP() As Boolean
        Dim txtIP As TextBox
        Dim txtGateway As TextBox
        Dim txtSubMask As TextBox
        For i As Integer = 0 To 3
            txtIP = pnlLock.Controls("txtIP_" + Trim(i))
            txtGateway = pnlLock.Controls("txtGateway_" + Trim(i))
            txtSubMask = pnlLock.Controls("txtSubMask_" + Trim(i))
            If txtIP.Text.Trim = "" OrElse Val(txtIP.Text.Trim) > 255 Then
                '-- 輸入錯誤
                txtIP.Focus()
                txtIP.SelectAll()
                Return False
            ElseIf txtGateway.Text.Trim = "" OrElse Val(txtGateway.Text.Trim) > 255 Then
                '-- 輸入錯誤
                txtGateway.Focus()
                txtGateway.SelectAll()
                Return False
            ElseIf txtSubMask.Text.Trim = "" OrElse Val(txtSubMask.Text.Trim) > 255 Then
                '-- 輸入錯誤
                txtSubMask.Focus()
                txtSubMask.SelectAll()
                Return False
            End If

            Select Case i
                Case 0
                    If Val(txtIP.Text.Trim) = 0 OrElse Val(txtIP.Text.Trim) = &H7F OrElse Val(txtIP.Text.Trim) >= 224 Then
                        '-- 輸入錯誤
                        txtIP.Focus()
                        txtIP.SelectAll()
                        Return False
                    ElseIf Val(txtGateway.Text.Trim) = 0 OrElse Val(txtGateway.Text.Trim) = &H7F OrElse Val(txtGateway.Text.Trim) >= 224 Then
                        '-- 輸入錯誤
                        txtGateway.Focus()
                        txtGateway.SelectAll()
                        Return False
                    End If
                Case 3
                    If Val(txtIP.Text.Trim) = 0 OrElse Val(txtIP.Text.Trim) = 255 Then
                        '-- 輸入錯誤
                        txtIP.Focus()
                        txtIP.SelectAll()
                        Return False
                    ElseIf Val(txtGateway.Text.Trim) = 0 OrElse Val(txtGateway.Text.Trim) = 255 Then
                        '-- 輸入錯誤
                        txtGateway.Focus()
                        txtGateway.SelectAll()
                        Return False
                    End If
            End Select
        Next

        ' The loop has already limited each mask octet to 0–255, so the Val results fit in Byte.
        Dim SubMaskbyte_0 As Byte = Val(txtSubMask_0.Text.Trim)
        Dim SubMaskbyte_1 As Byte = Val(txtSubMask_1.Text.Trim)
        Dim SubMaskbyte_2 As Byte = Val(txtSubMask_2.Text.Trim)
        Dim SubMaskbyte_3 As Byte = Val(txtSubMask_3.Text.Trim)

        If SubMaskbyte_3 > SubMaskbyte_2 Then
            txtSubMask_3.Focus()
            txtSubMask_3.SelectAll()
            Return False
        ElseIf SubMaskbyte_2 > SubMaskbyte_1 Then
            txtSubMask_2.Focus()
            txtSubMask_2.SelectAll()
            Return False
        ElseIf SubMaskbyte_1 > SubMaskbyte_0 Then
            txtSubMask_1.Focus()
            txtSubMask_1.SelectAll()
            Return False
        ElseIf SubMaskbyte_3 <= SubMaskbyte_2 AndAlso SubMaskbyte_3 <> 0 AndAlso SubMaskbyte_2 <> 255 Then
            If SubMaskbyte_3 <> 0 Then
                txtSubMask_3.Focus()
                txtSubMask_3.SelectAll()
                Return False
            End If
            If SubMaskbyte_2 <> 255 Then
                txtSubMask_2.Focus()
                txtSubMask_2.SelectAll()
                Return False
            End If
        ElseIf SubMaskbyte_2 <= SubMaskbyte_1 AndAlso SubMaskbyte_2 <> 0 AndAlso SubMaskbyte_1 <> 255 Then
            If SubMaskbyte_2 <> 0 Then
                txtSubMask_2.Focus()
                txtSubMask_2.SelectAll()
                Return False
            End If
            If SubMaskbyte_1 <> 255 Then
                txtSubMask_1.Focus()
                txtSubMask_1.SelectAll()
                Return False
            End If
        ElseIf SubMaskbyte_1 <= SubMaskbyte_0 AndAlso SubMaskbyte_1 <> 0 AndAlso SubMaskbyte_0 <> 255 Then
            If SubMaskbyte_1 <> 0 Then
                txtSubMask_1.Focus()
                txtSubMask_1.SelectAll()
                Return False
            End If
            If SubMaskbyte_0 <> 255 Then
                txtSubMask_0.Focus()
                txtSubMask_0.SelectAll()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Only octets 0 to 2 are mirrored into the gateway; the gateway's last octet is always edited
    ''' on its own.
    ''' </summary>
    Private Sub txtIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP_0.TextChanged, txtIP_1.TextChanged, txtIP_2.TextChanged, txtIP_3.TextChanged
        Dim txt As TextBox = sender
        If txt.Equals(txtIP_0) = True Then
            txtGateway_0.Text = txtIP_0.Text
        End If
        If txt.Equals(txtIP_1) = True Then
            txtGateway_1.Text = txtIP_1.Text
        End If
        If txt.Equals(txtIP_2) = True Then
            txtGateway_2.Text = txtIP_2.Text
        End If
    End Sub

    Private Sub txtGateway_3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGateway_3.LostFocus
        If txtGateway_3.Text.Trim = "" Then
            txtGateway_3.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The value is clamped on each key release, so typing 300 leaves "255" selected.
    ''' </summary>
    Private Sub txtGateway_3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGateway_3.KeyUp
        If (Val(txtGateway_3.Text) > 255) Then
            txtGateway_3.Text = "255"
            txtGateway_3.SelectAll()
        ElseIf (Val(txtGateway_3.Text) < 0) Then
            txtGateway_3.Text = "0"
            txtGateway_3.SelectAll()
        End If
    End Sub

    Private Sub txtGateway_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGateway_3.KeyPress
        If Asc(e.KeyChar) = 8 Then Return
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then Return
        e.KeyChar = Nothing
    End Sub

    ''' <summary>
    ''' An empty port falls back to 34000, the lowest port butModifyDevice accepts.
    ''' </summary>
    Private Sub txtNewPort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewPort.LostFocus
        If txtNewPort.Text.Trim = "" Then
            txtNewPort.Text = "34000"
        End If
    End Sub

    Private Sub txtNewPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPort.KeyPress
        If Asc(e.KeyChar) = 8 Then Return
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then Return
        e.KeyChar = Nothing
    End Sub

    Private Function checkNetworkSegmentOK() As Boolean
        Dim curIP As UInteger = CUInt("&h" + Hex(txtIP_0.Text).PadLeft(2, "0") + Hex(txtIP_1.Text).PadLeft(2, "0") + Hex(txtIP_2.Text).PadLeft(2, "0") + Hex(txtIP_3.Text).PadLeft(2, "0"))
        Dim curGateway As UInteger = CUInt("&h" + Hex(txtGateway_0.Text).PadLeft(2, "0") + Hex(txtGateway_1.Text).PadLeft(2, "0") + Hex(txtGateway_2.Text).PadLeft(2, "0") + Hex(txtGateway_3.Text).PadLeft(2, "0"))
        Dim curSubMask As UInteger = CUInt("&h" + Hex(txtSubMask_0.Text).PadLeft(2, "0") + Hex(txtSubMask_1.Text).PadLeft(2, "0") + Hex(txtSubMask_2.Text).PadLeft(2, "0") + Hex(txtSubMask_3.Text).PadLeft(2, "0"))

        '-- 比對網域表頭，確定是同一個網段
        Return (curIP And curSubMask) = (curGateway And curSubMask)
    End Function

    ''' <summary>
    ''' Shared by the local and CGI buttons; sender tells them apart after the common checks.
    ''' </summary>
    Private Sub butModifyDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModifyDevice.Click, btnCGI_IpSet.Click
        If checkKeyInIP() = False Then
            MsgBox("Invalid value !", MsgBoxStyle.Information, "Setting")
            Return
        End If

        If checkNetworkSegmentOK() = False Then
            MsgBox("Invalid Network Segment !", MsgBoxStyle.Information, "Setting")
            Return
        End If

        ' The port is clamped to 34000–65535, e.g. 80 becomes 34000 and 70000 becomes 65535.
        If txtNewPort.Text = "" Then
            txtNewPort.Text = "34000"
        End If
        If Val(txtNewPort.Text) < 34000 Then
            txtNewPort.Text = "34000"
        End If
        If Val(txtNewPort.Text) > 65535 Then
            txtNewPort.Text = "65535"
        End If
        Dim strIP As String = txtIP_0.Text.Trim + "." + txtIP_1.Text.Trim + "." + txtIP_2.Text.Trim + "." + txtIP_3.Text.Trim
        Dim strGateway As String = txtGateway_0.Text.Trim + "." + txtGateway_1.Text.Trim + "." + txtGateway_2.Text.Trim + "." + txtGateway_3.Text.Trim
        Dim strSubMask As String = txtSubMask_0.Text.Trim + "." + txtSubMask_1.Text.Trim + "." + txtSubMask_2.Text.Trim + "." + txtSubMask_3.Text.Trim

        ' The CGI path gets the device's current IP, the DHCP flag and the new values. The parent
        ' is marked modified and this form closes only when that dialog returns OK.
        If sender.Equals(btnCGI_IpSet) = True Then
            Dim dlg As New frmCGI_SetIP
            If dlg.ShowDialog(lblDataIP.Text, rdoDHCP.Checked, strIP, strSubMask, strGateway) = Windows.Forms.DialogResult.OK Then
                frmMain.IsModify = True
                Me.Close()
            End If
            Return
        End If

        ' The broadcast order is unlock, a 100 ms pause, the mask, then the address. In DHCP mode
        ' SetDevice gets 30; in static mode the device is locked to the new address first, and
        ' SetDevice gets 0.
        frmMain.IsModify = True
        frmMain.IBroadcast.LockDevice(lblDataMAC.Text, MySocket.enumLockFunc.Disable)
        System.Threading.Thread.Sleep(100)
        frmMain.IBroadcast.FnSubMask(lblDataMAC.Text, strSubMask, MySocket.EnumFuncCode.Set)
        If rdoDHCP.Checked = True Then
            frmMain.IBroadcast.SetDevice(lblDataMAC.Text, strIP, txtNewPort.Text.Trim, 30, strGateway)
        Else
            frmMain.IBroadcast.LockDevice(lblDataMAC.Text, strIP, txtNewPort.Text.Trim, 0, strGateway, MySocket.enumLockFunc.Enable)
            frmMain.IBroadcast.SetDevice(lblDataMAC.Text, strIP, txtNewPort.Text.Trim, 0, strGateway)
        End If

        Me.Close()
    End Sub

    Private Sub btnDNSRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDNSRegister.Click
        frmMain.IsModify = True
        ' Index 0 stands for "YES", matching the mapping used in Load.
        frmMain.IBroadcast.SetDNSRegister(cbxDNSRegister.SelectedIndex = 0, lblDataMAC.Text.Trim)
        Me.Close()
    End Sub

    Private Sub btnUid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUid.Click
        ' Sends the trimmed user and password for this device's MAC address; txtUsr_KeyPress and
        ' txtPass_KeyPress limited both to letters and digits.
        frmMain.IBroadcast.SetUidPwd(lblDataMAC.Text.Trim, txtUsr.Text.Trim, txtPass.Text.Trim)
        frmMain.IsModify = True
        Me.Close()
    End Sub

    Private Sub panTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panTitle.MouseMove
        Dim newp As Point
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The cursor's screen position minus the offset from MouseDown becomes the new form
            ' location; the border height is taken off as well.
            newp = sender.PointToScreen(New Point(e.X, e.Y))
            newp.Offset(OffsetPoint.X * -1, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)
            Me.Location = newp
        End If
    End Sub

    Private Sub lblTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim newp As Point
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newp = sender.PointToScreen(New Point(e.X, e.Y))
            ' Same as the panel drag, but shifted 50 pixels further left.
            newp.Offset(OffsetPoint.X * -1 - 50, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)
            Me.Location = newp
        End If
    End Sub

    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        Me.Close()
    End Sub

    Private Sub picExit_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The exit picture shows the pressed image on left-button down, the hover image on
            ' enter, and the normal image on leave or release.
            picExit.Image = My.Resources.setup_5_3
        End If
    End Sub

    Private Sub picExit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.MouseEnter
        picExit.Image = My.Resources.setup_5_2
    End Sub

    Private Sub picExit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.MouseLeave
        picExit.Image = My.Resources.setup_5_1
    End Sub

    Private Sub picExit_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseUp
        picExit.Image = My.Resources.setup_5_1
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Language text is applied after InitializeComponent so the controls exist. The title
        ' MouseDown handlers have no Handles clause, so they are attached here.
        myMultiLang.LoadLang(Me)
        AddHandler panTitle.MouseDown, AddressOf panTitle_MouseDown
        AddHandler lblTitle.MouseDown, AddressOf lblTitle_MouseDown
    End Sub

    Private Sub btnUpdateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateName.Click
        ' An empty name is not sent. A name is written to channel 0 only while the connection is
        ' up and logged in.
        If txtCamName.Text = "" Then
            Return
        End If
        SyncLock _SyncDev
            If IsNothing(_Dev) = False AndAlso _Dev.IsConnected = True AndAlso _Dev.LoginOK = True Then
                _Dev.SetCamName(0, txtCamName.Text)
            End If
        End SyncLock
    End Sub

    Private Sub rdoDHCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDHCP.CheckedChanged
        ' The static-address panel is enabled exactly when DHCP is not selected.
        pnlLock.Enabled = rdoDHCP.Checked = False
    End Sub

    Private Sub btnBaudrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaudrate.Click
        ' A list entry must be selected, and its text must parse as UInt16. A value above 65535
        ' fails TryParse, so nothing is sent and the form stays open.
        If cbxBaudrate.SelectedIndex < 0 Then
            Return
        End If

        Dim Baudrate As UInt16 = 0
        If UInt16.TryParse(cbxBaudrate.Text, Baudrate) = False Then
            Return
        End If

        frmMain.IsModify = True
        frmMain.IBroadcast.FnBaudrate(lblDataMAC.Text.Trim, Baudrate, MySocket.EnumFuncCode.Set)
        Me.Close()
    End Sub
    Private Sub panTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Records the cursor's offset from the form's corner for the MouseMove handlers;
        ' lblTitle_MouseDown does the same for the label.
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub

    Private Sub lblTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub
End Class
