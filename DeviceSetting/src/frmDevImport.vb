' Lets the user review, edit and push stored device settings, taken from
' frmMain.DevSeting.dicDevList, shown in two list views: network settings in lvwDevices and
' multicast settings in lvwMtcst. Edit opens a panel (row 1 of tlpMain) whose text boxes follow
' the selected device row, and Save copies them back into every selected row. Write acts on the
' selected rows of the active tab: device rows are queued into MySetNameMgr and started together,
' while multicast rows are parsed and sent one at a time through frmMain.IBroadcast. Closing the
' form hands both lists to SaveFile.
Imports DeviceSetting.basPublic

Public Class frmDevImport
    ''' <summary>
    ''' Sort direction for lvwDevices, flipped before each sort, so the first column click sorts
    ''' descending.
    ''' </summary>
    Private Sorting As SortOrder = SortOrder.Ascending
    ''' <summary>
    ''' Kept apart from Sorting so the two lists toggle independently.
    ''' </summary>
    Private MtcstSorting As SortOrder = SortOrder.Ascending

    Private Sub frmDevImport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, Exit included, so edits saved into the rows are persisted with the
        ' rest of both lists.
        frmMain.DevSeting.SaveFile(lvwDevices, lvwMtcst)
    End Sub

    Private Sub frmDevImport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadColTxt()
        Call LoadDevList()
        ' Row 1 holds the edit panel; a height of 0 keeps it collapsed until Edit is clicked.
        tlpMain.RowStyles(1).Height = 0
    End Sub

    ''' <summary>
    ''' Header order must match the subitem order built in LoadDevList: column 2 is the port, 3 the
    ''' static IP, 4 the gateway, 5 the DHCP timeout, 6 UID, 7 password and 8 the subnet mask.
    ''' </summary>
    Private Sub LoadColTxt()
        With frmMain
            lvwDevices.Columns(0).Text = .lblCol0.Text
            lvwDevices.Columns(1).Text = .lblCol3.Text
            lvwDevices.Columns(2).Text = .lblCol2.Text
            lvwDevices.Columns(3).Text = .lblCol4.Text
            lvwDevices.Columns(4).Text = .lblCol5.Text
            lvwDevices.Columns(5).Text = .lblCol6.Text
            lvwDevices.Columns(6).Text = .lblUid.Text
            lvwDevices.Columns(7).Text = .lblPwd.Text
            lvwDevices.Columns(8).Text = .lblCol10.Text
            lvwDevices.Columns(9).Text = .lblCol11.Text

            lblStaticIP.Text = .lblCol4.Text
            lblPort.Text = .lblCol2.Text
            lblGateway.Text = .lblCol5.Text
            lblDhcpTimeOut.Text = .lblCol6.Text
            lblSubMask.Text = .lblCol10.Text
            lblUid.Text = .lblUid.Text
            lblPwd.Text = .lblPwd.Text
        End With
    End Sub


    ''' <summary>
    ''' Builds one row in each list for every stored device.
    ''' </summary>
    Private Sub LoadDevList()
        lvwDevices.Items.Clear()

        Dim TempTxt As String = ""

        For Each TempDev As clsDevSeting.stDevice In frmMain.DevSeting.dicDevList.Values
            With TempDev
                ' Shows the numeric value of Type and its name, e.g. a type whose byte value is 3
                ' appears as "3:" followed by its name.
                TempTxt = CByte(.Type).ToString.Trim & ":" & .Type.ToString.Trim
                Dim TempItem As ListViewItem = lvwDevices.Items.Add(TempTxt)
                ' Write takes MAC, StaticIP, Port and devName from this Tag rather than from the
                ' row text, so Save does not change what the Tag holds.
                TempItem.Tag = TempDev
                ' Subitem indexes 1 to 9 are MAC, Port, StaticIP, Gateway, DhcpTimeOut, UID, PWD,
                ' SubMask and devName; btnSave and the selection handler rely on indexes 2 to 8.
                TempItem.SubItems.Add(.MAC)
                TempItem.SubItems.Add(.Port)
                TempItem.SubItems.Add(.StaticIP)
                TempItem.SubItems.Add(.Gateway)
                TempItem.SubItems.Add(.DhcpTimeOut)
                TempItem.SubItems.Add(.UID)
                TempItem.SubItems.Add(.PWD)
                TempItem.SubItems.Add(.SubMask)
                TempItem.SubItems.Add(.devName)

                ' Multicast columns 0 to 6 are MAC, unicast port, enable flag, join IP, video
                ' port, SAP name and FPS; Write parses them back by these positions.
                Dim MtItem As ListViewItem = lvwMtcst.Items.Add(.MAC)
                MtItem.SubItems.Add(.UniPort)
                MtItem.SubItems.Add(.Enable.ToUpper)
                MtItem.SubItems.Add(.JoinIP)
                MtItem.SubItems.Add(.VdoPort)
                MtItem.SubItems.Add(.SapName)
                MtItem.SubItems.Add(.FPS)
            End With
        Next

        ' Selecting the first row raises ItemSelectionChanged, which fills the edit boxes from it.
        If lvwDevices.Items.Count > 0 Then lvwDevices.Items(0).Selected = True
    End Sub


    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click, _
                                                                                                   btnEdit.Click, _
                                                                                                   btnWrite.Click
        ' One handler serves Exit, Edit and Write, told apart by the clicking button's Name.
        Dim TempCtrlName As String = CType(sender, Button).Name
        Select Case TempCtrlName
            Case btnWrite.Name
                Dim TempTabPageName As String
                ' The active tab decides whether device or multicast rows are written; with
                ' nothing selected neither branch does anything.
                TempTabPageName = Me.tpgDev.SelectedTab.Name
                Select Case TempTabPageName
                    Case pgDev.Name
                        Dim TempItems As ListView.SelectedListViewItemCollection = lvwDevices.SelectedItems
                        If TempItems.Count > 0 Then
                            pbr.Visible = True
                            pbr.Minimum = 0
                            pbr.Maximum = TempItems.Count

                            Dim TempDevice As clsDevSeting.stDevice
                            Dim TempStaticIP As String
                            Dim TempPort As Integer
                            For IDX As Integer = 0 To TempItems.Count - 1
                                TempDevice = CType(TempItems(IDX).Tag, clsDevSeting.stDevice)
                                If Not IsNothing(TempDevice) Then
                                    TempStaticIP = TempDevice.StaticIP
                                    TempPort = TempDevice.Port
                                    ' If the device is currently listed in MySocket.dicCurDevice
                                    ' under its MAC, its live IP and port are used to reach it
                                    ' instead of the stored ones.
                                    If MySocket.dicCurDevice.ContainsKey(TempDevice.MAC) Then
                                        TempStaticIP = MySocket.dicCurDevice.Item(TempDevice.MAC).IP
                                        TempPort = MySocket.dicCurDevice.Item(TempDevice.MAC).PORT
                                    End If
                                    With TempDevice
                                        ' Queues one job per device, handing over its row, the
                                        ' list and the IP lock state.
                                        MySetNameMgr.AddSetName(.MAC, MySocket.enumTypeID.VideoServer, TempStaticIP, TempPort, 1, .devName, TempItems(IDX), chkIpLock.Checked, lvwDevices)
                                    End With
                                End If
                            Next
                            ' The form and progress bar are given to the manager only after all
                            ' jobs are queued, then START runs them.
                            MySetNameMgr.RefForm = Me
                            MySetNameMgr.pbr = pbr
                            MySetNameMgr.START()
                        End If
                    Case pgMtcst.Name
                        Dim TempItems As ListView.SelectedListViewItemCollection = lvwMtcst.SelectedItems
                        If TempItems.Count > 0 Then
                            pbr.Visible = True
                            pbr.Minimum = 0
                            pbr.Maximum = TempItems.Count

                            Dim TempData As MySocket.stMtcstData
                            Dim TempItem As ListViewItem
                            For IDX As Integer = 0 To TempItems.Count - 1
                                TempItem = TempItems(IDX)
                                ' Text is converted by position; a non-numeric or out-of-range
                                ' value, e.g. "300" in the FPS column, makes CUShort or CByte
                                ' throw and stops the loop at that row, after earlier rows were
                                ' already sent.
                                TempData.Mac = TempItem.SubItems(0).Text
                                TempData.UnicastPort = CUShort(TempItem.SubItems(1).Text)
                                ' Enable is true only for "YES" after trimming and upper-casing,
                                ' so "yes " also counts.
                                TempData.Enable = TempItem.SubItems(2).Text.Trim.ToUpper = "YES"
                                TempData.JoinIP = TempItem.SubItems(3).Text
                                TempData.VideoPort = CUShort(TempItem.SubItems(4).Text)
                                TempData.SapName = TempItem.SubItems(5).Text
                                TempData.FPS = CByte(TempItem.SubItems(6).Text)
                                frmMain.IBroadcast.SetMtCastSetting(TempData)
                                ' The loop runs on the UI thread, so Refresh and the 10 ms pause
                                ' let the bar repaint after each row.
                                pbr.Value = IDX + 1
                                pbr.Refresh()
                                Threading.Thread.Sleep(10)
                            Next
                            MsgBox("Update Complete.")
                            pbr.Visible = False
                        End If
                End Select

            Case btnEdit.Name '編輯新增設定檔
                ' Opens the edit panel and disables Write until Close collapses it again.
                tlpMain.RowStyles(1).Height = 100
                btnWrite.Enabled = False

            Case btnExit.Name
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Accepts text only when it splits on dots into exactly four non-empty parts, none above 255;
    ''' "192.168.1" fails with three parts. On failure the box gets focus and its text is selected.
    ''' </summary>
    Private Function checkIpFormat(ByVal SelTxt As TextBox) As Boolean
        Dim sArray() As String
        sArray = Split(SelTxt.Text, ".")
        If sArray.Length <> 4 Then
            SelTxt.Focus()
            SelTxt.SelectAll()
            Return False
        End If
        For X As Integer = 0 To sArray.Length - 1
            If sArray(X) = "" OrElse sArray(X) > 255 Then
                SelTxt.Focus()
                SelTxt.SelectAll()
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '檢查 IP 格式
        If Not checkIpFormat(txtStaticIP) Then Exit Sub
        ' Each address box is checked in turn and Save stops at the first bad one, leaving it
        ' focused.
        If Not checkIpFormat(txtGateway) Then Exit Sub
        If Not checkIpFormat(txtSubMask) Then Exit Sub

        '檢查 Port
        If txtPort.Text.Trim = "" Then txtPort.Text = "34000"
        ' With the empty case above, the port ends up in 34000 to 65535: "80" becomes "34000" and
        ' "70000" becomes "65535".
        If Val(txtPort.Text) > 65535 Then txtPort.Text = "65535"
        If Val(txtPort.Text) < 34000 Then txtPort.Text = "34000"

        ' The same values go to every selected row, while the type, MAC and name columns are left
        ' as they were.
        Dim TempItems As ListView.SelectedListViewItemCollection = lvwDevices.SelectedItems
        For IDX As Integer = 0 To TempItems.Count - 1
            With TempItems(IDX)
                .SubItems(2).Text = txtPort.Text.Trim
                .SubItems(3).Text = txtStaticIP.Text.Trim
                .SubItems(4).Text = txtGateway.Text.Trim
                .SubItems(5).Text = txtDhcpTimeOut.Text.Trim
                .SubItems(6).Text = txtUid.Text.Trim
                .SubItems(7).Text = txtPwd.Text.Trim
                .SubItems(8).Text = txtSubMask.Text.Trim
            End With
        Next
    End Sub

    Private Sub lvwDevices_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwDevices.ItemSelectionChanged
        ' Deselection is ignored, so the boxes keep the values of the last row selected.
        If e.IsSelected Then
            With e.Item
                txtPort.Text = .SubItems(2).Text.Trim
                txtStaticIP.Text = .SubItems(3).Text.Trim
                txtGateway.Text = .SubItems(4).Text.Trim
                txtDhcpTimeOut.Text = .SubItems(5).Text.Trim
                txtUid.Text = .SubItems(6).Text.Trim
                txtPwd.Text = .SubItems(7).Text.Trim
                txtSubMask.Text = .SubItems(8).Text.Trim
            End With
        End If
    End Sub

    Private Sub txtStaticIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStaticIP.KeyPress, txtPort.KeyPress, txtGateway.KeyPress, txtSubMask.KeyPress, txtDhcpTimeOut.KeyPress
        Select Case e.KeyChar
            ' Digits and backspace always pass; a dot passes only in the IP, gateway and mask
            ' boxes; all other keys are dropped.
            Case "0"c To "9"c, ControlChars.Back
                Exit Sub
        End Select
        If e.KeyChar = "." Then
            If sender.Equals(txtPort) OrElse sender.Equals(txtDhcpTimeOut) Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtUid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUid.KeyPress, txtPwd.KeyPress
        ' Drops the listed punctuation and the double quote from user ID and password input.
        If InStr("\/:*?<>|,&'", e.KeyChar) Or e.KeyChar = Chr(34) Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtStaticIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStaticIP.TextChanged

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Collapses the edit panel and lets Write run again.
        tlpMain.RowStyles(1).Height = 0
        btnWrite.Enabled = True
    End Sub

    Private Sub lvwDevices_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwDevices.MouseCaptureChanged, lvwMtcst.MouseCaptureChanged
        Dim wkList As ListView = CType(sender, ListView)
        wkList.Refresh()
    End Sub

    Private Sub lvwDevices_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDevices.ColumnClick
        ' One direction is shared by all columns, so clicking a new column sorts opposite to the
        ' previous click.
        Sorting = CInt(IIf(Sorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
        Me.lvwDevices.ListViewItemSorter = New clsListviewSorter(e.Column, Sorting)
        Me.lvwDevices.Sort()
    End Sub

    Private Sub lvwMtcst_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwMtcst.ColumnClick
        ' A new sorter is created for the clicked column each time, and Sort applies it at once.
        MtcstSorting = CInt(IIf(MtcstSorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
        Me.lvwMtcst.ListViewItemSorter = New clsListviewSorter(e.Column, MtcstSorting)
        Me.lvwMtcst.Sort()
    End Sub


    ''' <summary>
    ''' Edit and the IP lock only apply to device rows, so switching to the multicast tab closes the
    ''' edit panel through btnClose and disables both.
    ''' </summary>
    Private Sub tpgDev_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tpgDev.Selected
        Dim TempTabPageName As String
        TempTabPageName = Me.tpgDev.SelectedTab.Name
        Select Case TempTabPageName
            Case pgDev.Name
                btnEdit.Enabled = True
                chkIpLock.Enabled = True

            Case pgMtcst.Name
                btnClose.PerformClick()
                btnEdit.Enabled = False
                chkIpLock.Enabled = False
        End Select
    End Sub

End Class
