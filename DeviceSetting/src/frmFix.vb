''' <summary>
''' A draggable dialog that edits the network settings of the devices selected in frmMain.lvwDevices
''' and pushes them through frmMain.IBroadcast. On load it fills the IP, gateway and subnet-mask
''' octet boxes from labels on frmMain, and the lock state of the first selected device decides
''' whether the DHCP box is ticked. butModifyDevice gives each selected device a consecutive IP
''' address that starts at the typed fourth octet. btnLockSet instead resends each device's current
''' list values, with a lock or unlock sequence chosen by the radio buttons. OffsetPoint is written
''' by the title MouseDown handlers and read by the MouseMove handlers, so a press must come before
''' a drag.
''' </summary>
Public Class frmFix
    ''' <summary>
    ''' Holds the screen point captured on a title-bar mouse press; the move handlers subtract it
    ''' from the cursor's screen position to place the form.
    ''' </summary>
    Public OffsetPoint As Point
    Dim Max As Int16 = 0
    ''' <summary>
    ''' 確認所選全部  Lock
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsLockOnly As Boolean = True
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps the exit button image: setup_5_3 while the left button is pressed, setup_5_2 on hover,
    ''' and setup_5_1 on leave or release.
    ''' </summary>
    Private Sub picExit_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            picExit.Image = My.Resources.setup_5_3
        End If
    End Sub

    Private Sub picExit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.MouseEnter
        picExit.Image = My.Resources.setup_5_2
    End Sub

    Private Sub picExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.MouseLeave
        picExit.Image = My.Resources.setup_5_1
    End Sub

    Private Sub picExit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseUp
        picExit.Image = My.Resources.setup_5_1
    End Sub
    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        myMultiLang.LoadLang(Me)
        ' The two MouseDown handlers have no Handles clause, so they are wired here after
        ' InitializeComponent creates the controls.
        AddHandler panTitle.MouseDown, AddressOf panTitle_MouseDown
        AddHandler lblTitle.MouseDown, AddressOf lblTitle_MouseDown
    End Sub

    Private Sub panTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panTitle.MouseMove
        Dim myPoint As Point
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            myPoint = sender.PointToScreen(New Point(e.X, e.Y))
            ' With OffsetPoint taken at the press, the result equals the form's old location plus
            ' the cursor's movement since then, raised by the border height. For example, dragging
            ' 30 px right moves the form 30 px right.
            myPoint.Offset(OffsetPoint.X * -1, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)
            Me.Location = myPoint
        End If
    End Sub

    Private Sub lblTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim myPoint As Point
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            myPoint = sender.PointToScreen(New Point(e.X, e.Y))
            ' Same as the panel drag, but the form is placed a further 50 px to the left.
            myPoint.Offset(OffsetPoint.X * -1 - 50, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)
            Me.Location = myPoint
        End If

    End Sub
    ''' <summary>
    ''' In Enterprise mode, gateway and mask octets 0 to 2 become editable with black-on-white
    ''' colours; the fourth octets are not touched here. The title gets an Enterprise or General
    ''' suffix.
    ''' </summary>
    Private Sub CheckEnterprise()
        ''企業版使用
        If IsEnterprise = True Then
            lblTitle.Text = frmMain.lblMsg0.Text + " v" + Application.ProductVersion + "  Enterprise"
            For index As Integer = 0 To 2

                ' Looks controls up by name in pnlLock, so the boxes must sit directly in that
                ' panel with these exact names.
                Dim txtGateway As TextBox = CType(pnlLock.Controls("txtGateway_" & Trim(index)), TextBox)
                Dim txtSubMask As TextBox = CType(pnlLock.Controls("txtSubMask_" & Trim(index)), TextBox)
                txtGateway.ReadOnly = False
                txtGateway.ForeColor = Color.Black
                txtGateway.BackColor = Color.White
                txtSubMask.ReadOnly = False
                txtSubMask.ForeColor = Color.Black
                txtSubMask.BackColor = Color.White

            Next
        Else
            lblTitle.Text = frmMain.lblMsg0.Text + " v" + Application.ProductVersion + "  General"
        End If
    End Sub
    Private Sub frmFix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckEnterprise()
        LoadLogoSmallImage(picLogo)
        Dim SubMask(), LIP(), LGateway() As String

        ' Setting Checked also raises chkIsDhcp_CheckedChanged, which sets pnlLock.Enabled the
        ' same way.
        If Me.GetIpIsLock() = True Then
            chkIsDhcp.Checked = False
            pnlLock.Enabled = True
        Else
            chkIsDhcp.Checked = True
            pnlLock.Enabled = False
        End If
        ' An empty IP label on frmMain is replaced by a default, and the default is written back
        ' to frmMain, not only to this form.
        If frmMain.lblDataIP.Text.Trim = "" Then
            frmMain.lblDataIP.Text = "192.168.2.1"
        End If
        LIP = Split(frmMain.lblDataIP.Text, ".")
        If LIP.Length = 4 Then
            txtIP_0.Text = LIP(0)
            txtIP_1.Text = LIP(1)
            txtIP_2.Text = LIP(2)
            txtIP_3.Text = LIP(3)
        End If

        If frmMain.lblDataDeafultGateway.Text.Trim = "" Then
            Me.txtGateway_0.Text = LIP(0)
            Me.txtGateway_1.Text = LIP(1)
            Me.txtGateway_2.Text = LIP(2)
            Me.txtGateway_3.Text = 254

        Else
            LGateway = Split(frmMain.lblDataDeafultGateway.Text, ".")
            If LGateway.Length = 4 Then
                Me.txtGateway_0.Text = LGateway(0)
                Me.txtGateway_1.Text = LGateway(1)
                Me.txtGateway_2.Text = LGateway(2)
                Me.txtGateway_3.Text = LGateway(3)
            End If
        End If
        If frmMain.lblDataDeafultSubMask.Text.Trim = "" Then

            frmMain.lblDataDeafultSubMask.Text = "255.255.255.0"
        End If
        SubMask = Split(frmMain.lblDataDeafultSubMask.Text, ".")
        txtSubMask_0.Text = SubMask(0)
        txtSubMask_1.Text = SubMask(1)
        txtSubMask_2.Text = SubMask(2)
        txtSubMask_3.Text = SubMask(3)
    End Sub
    ''' <summary>
    ''' Only the first selected item is checked. StateImageIndex 0 means unlocked and any other
    ''' index means locked; with no selection the result is False.
    ''' </summary>
    Private Function GetIpIsLock() As Boolean
        Dim islock As Boolean = False
        With frmMain.lvwDevices
            If .SelectedItems.Count > 0 Then
                With .SelectedItems(0)
                    If .StateImageIndex = 0 Then
                        islock = False
                    Else
                        islock = True

                    End If
                End With
            End If
        End With
        Return islock
    End Function
    Private Sub txtIP_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP_3.TextChanged
        If (IsNumeric(txtIP_3.Text) = False) Then Exit Sub

        ' Caps the start octet so the last of the consecutive addresses stays within 255. txtIP_4
        ' then shows that last octet. With 3 devices selected, typing 254 becomes 252, and txtIP_4
        ' shows 252+3-1 = 254.
        If (CDbl(txtIP_3.Text) > (255 - frmMain.lvwDevices.SelectedItems.Count)) Then txtIP_3.Text = 255 - frmMain.lvwDevices.SelectedItems.Count
        txtIP_4.Text = CDbl(txtIP_3.Text) + frmMain.lvwDevices.SelectedItems.Count - 1


    End Sub
    Private Sub txtIP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtSubMask_0.LostFocus, txtSubMask_1.LostFocus, txtSubMask_2.LostFocus, txtSubMask_3.LostFocus, _
    txtIP_0.LostFocus, txtIP_1.LostFocus, txtIP_2.LostFocus, txtIP_3.LostFocus, _
    txtGateway_0.LostFocus, txtGateway_1.LostFocus, txtGateway_2.LostFocus, txtGateway_3.LostFocus
        With CType(sender, TextBox)
            ' An empty value or one above 255 pulls focus back and selects the text. For example,
            ' 300 is rejected, while 255 is accepted.
            If .Text.Trim <> "" AndAlso Val(.Text.Trim) <= 255 Then
            Else
                .Focus()
                .SelectAll()
            End If
        End With
    End Sub
    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtSubMask_0.KeyPress, txtSubMask_1.KeyPress, txtSubMask_2.KeyPress, txtSubMask_3.KeyPress, _
    txtIP_0.KeyPress, txtIP_1.KeyPress, txtIP_2.KeyPress, txtIP_3.KeyPress, _
    txtGateway_0.KeyPress, txtGateway_1.KeyPress, txtGateway_2.KeyPress, txtGateway_3.KeyPress

        With CType(sender, TextBox)
            ' Accepts only backspace (8) and the digits 0-9 (48-57); every other typed character
            ' is discarded.
            Select Case Asc(e.KeyChar)
                Case 8
                Case 48 To 57
                Case Else
                    e.Handled = True
            End Select
        End With
    End Sub
    Private Sub butModifyDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModifyDevice.Click

        If checkKeyInIP() = False Then
            Exit Sub
        End If
        Dim Gateway As String
        Dim SubMask As String
        Dim SelItems As ListView.SelectedListViewItemCollection

        ' The port defaults to 34000 and is clamped to 34000-65535, so "12" becomes 34000 and
        ' "70000" becomes 65535.
        If Me.txtNewPort.Text = "" Then Me.txtNewPort.Text = "34000"


        If Val(txtNewPort.Text) < 34000 Then txtNewPort.Text = "34000"
        If Val(txtNewPort.Text) > 65535 Then txtNewPort.Text = "65535"

        Gateway = txtGateway_0.Text.Trim & "." & txtGateway_1.Text.Trim & "." & txtGateway_2.Text.Trim & "." & txtGateway_3.Text.Trim
        SubMask = txtSubMask_0.Text.Trim & "." & txtSubMask_1.Text.Trim & "." & txtSubMask_2.Text.Trim & "." & txtSubMask_3.Text.Trim
        Dim i As Integer = 0
        Dim DID As String = ""
        Dim LIP As String = ""
        ' The flag on frmMain is set before any command is sent.
        frmMain.IsModify = True
        SelItems = frmMain.lvwDevices.SelectedItems
        If chkIsDhcp.Checked = True Then
            For Each item As ListViewItem In SelItems
                DID = item.SubItems(3).Text

                ' Each device gets the next fourth octet: with 10 typed and three devices, they
                ' receive .10, .11 and .12 in selection order.
                LIP = txtIP_0.Text.Trim & "." & txtIP_1.Text.Trim & "." & txtIP_2.Text.Trim & "." & CDbl(txtIP_3.Text.Trim) + i

                ' Every device is first sent a Lock, then a 10 ms pause, then its subnet mask,
                ' before its address is set.
                frmMain.IBroadcast.LockDevice(DID, MySocket.enumLockFunc.Lock)
                System.Threading.Thread.Sleep(10)

                ' The subnet mask comes from the four mask boxes and is the same for every device.
                frmMain.IBroadcast.FnSubMask(DID, SubMask, MySocket.EnumFuncCode.Set)

                ' The DHCP-checked branch sends SetDevice with 30 and no unlock call.
                frmMain.IBroadcast.SetDevice(DID, LIP, CInt(txtNewPort.Text.Trim), 30, Gateway)
                i += 1
            Next
        Else
            For Each item As ListViewItem In SelItems
                DID = item.SubItems(3).Text

                LIP = txtIP_0.Text.Trim & "." & txtIP_1.Text.Trim & "." & txtIP_2.Text.Trim & "." & CDbl(txtIP_3.Text.Trim) + i

                frmMain.IBroadcast.LockDevice(DID, MySocket.enumLockFunc.Lock)
                System.Threading.Thread.Sleep(10)

                frmMain.IBroadcast.FnSubMask(DID, SubMask, MySocket.EnumFuncCode.Set)

                ' The unticked branch sends the Unlock overload with the new IP, port and gateway,
                ' then SetDevice, both with 0.
                frmMain.IBroadcast.LockDevice(DID, LIP, CInt(txtNewPort.Text.Trim), 0, Gateway, MySocket.enumLockFunc.Unlock)
                frmMain.IBroadcast.SetDevice(DID, LIP, CInt(txtNewPort.Text.Trim), 0, Gateway)
                i += 1
            Next
        End If

        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks octets 0 to 3 in turn, testing IP, then gateway, then mask. The first empty or
    ''' over-255 box gets focus and selected text, and False stops butModifyDevice.
    ''' </summary>
    Private Function checkKeyInIP() As Boolean
        For index As Integer = 0 To 3
            Dim txtIP As TextBox = CType(pnlLock.Controls("txtIP_" & Trim(index)), TextBox)
            Dim txtGateway As TextBox = CType(pnlLock.Controls("txtGateway_" & Trim(index)), TextBox)
            Dim txtSubMask As TextBox = CType(pnlLock.Controls("txtSubMask_" & Trim(index)), TextBox)
            If txtIP.Text.Trim <> "" AndAlso Val(txtIP.Text.Trim) <= 255 Then
            Else
                txtIP.Focus()
                txtIP.SelectAll()
                Return False
            End If
            If txtGateway.Text.Trim <> "" AndAlso Val(txtGateway.Text.Trim) <= 255 Then
            Else
                txtGateway.Focus()
                txtGateway.SelectAll()
                Return False
            End If
            If txtSubMask.Text.Trim <> "" AndAlso Val(txtSubMask.Text.Trim) <= 255 Then
            Else
                txtSubMask.Focus()
                txtSubMask.SelectAll()
                Return False
            End If
        Next
        Return True

    End Function

    Private Sub txtIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIP_0.TextChanged, txtIP_2.TextChanged, txtIP_1.TextChanged, txtIP_3.TextChanged
        ' Edits made while the form is hidden are not copied into the gateway.
        If Me.Visible = False Then Return
        Dim txtIP As TextBox
        txtIP = CType(sender, TextBox)

        ' Only the first three IP octets are mirrored into the matching gateway boxes; typing 10
        ' in txtIP_2 sets txtGateway_2 to 10, and txtIP_3 never touches the gateway.
        If txtIP.Equals(txtIP_0) Then Me.txtGateway_0.Text = Me.txtIP_0.Text
        If txtIP.Equals(txtIP_1) Then Me.txtGateway_1.Text = Me.txtIP_1.Text
        If txtIP.Equals(txtIP_2) Then Me.txtGateway_2.Text = Me.txtIP_2.Text


    End Sub

    Private Sub chkIsDhcp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsDhcp.CheckedChanged

        ' When DHCP is ticked, the manual IP, gateway and mask panel is disabled.
        pnlLock.Enabled = Not chkIsDhcp.Checked


    End Sub

    Private Sub rdoLockOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLockOnly.CheckedChanged, rdoUnlockOnly.CheckedChanged

        Dim RButton As RadioButton = CType(sender, RadioButton)
        ' Both radio buttons raise this handler on any change, so only the one becoming checked
        ' updates IsLockOnly.
        If RButton.Checked = True Then
            Select Case RButton.Name
                Case rdoLockOnly.Name
                    Me.IsLockOnly = True
                Case rdoUnlockOnly.Name
                    Me.IsLockOnly = False

            End Select
        End If

    End Sub

    Private Sub btnLockSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockSet.Click
        Dim DID As String = ""
        Dim Port As String = ""
        Dim LIP As String = ""
        Dim Portnum As Int32 = 34000
        Dim SelItems As ListView.SelectedListViewItemCollection
        frmMain.IsModify = True
        SelItems = frmMain.lvwDevices.SelectedItems
        ' For each selected row, reads subitem 2 as an integer port number (CInt throws if it is
        ' not numeric) and passes subitems 3, 4 and 5 on unchanged. Rows drawn in silver are
        ' skipped.
        For Each lvItem As ListViewItem In SelItems
            Portnum = CInt(lvItem.SubItems(2).Text)
            DID = lvItem.SubItems(3).Text
            Port = lvItem.SubItems(4).Text
            LIP = lvItem.SubItems(5).Text
            If lvItem.ForeColor <> Color.Silver Then
                ' Lock-only mode sends Lock, then the Unlock overload and SetDevice with 0, and
                ' finally a None lock call. Otherwise it sends Lock, then the Lock overload and
                ' SetDevice with 30.
                If IsLockOnly = True Then
                    frmMain.IBroadcast.LockDevice(DID, MySocket.enumLockFunc.Lock)

                    frmMain.IBroadcast.LockDevice(DID, Port, Portnum, 0, LIP, MySocket.enumLockFunc.Unlock)

                    frmMain.IBroadcast.SetDevice(DID, Port, Portnum, 0, LIP)

                    frmMain.IBroadcast.LockDevice(DID, MySocket.enumLockFunc.None)
                Else
                    frmMain.IBroadcast.LockDevice(DID, MySocket.enumLockFunc.Lock)

                    frmMain.IBroadcast.LockDevice(DID, Port, Portnum, 30, LIP, MySocket.enumLockFunc.Lock)
                    frmMain.IBroadcast.SetDevice(DID, Port, Portnum, 30, LIP)

                End If
            End If
        Next
        Me.Close()
    End Sub


    Private Sub panTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Stores the press point in the sender's coordinates minus the form's location, converted
        ' to the screen, for the MouseMove handlers.
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub

    Private Sub lblTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub
End Class
