' Handles the main window of a device setup tool: it discovers devices by UDP broadcast through
' MySocket, lists them, and opens dialogs to modify, reset, fix, connect to, import, export or
' update firmware on them. Shown creates IBroadcast and starts tmrClock, whose ticks resend
' queries, while tmrUpdateUI copies MySocket.dicCurDevice under lock and applies each device's
' pending update flags to the lists. Dialogs report success through the shared IsModify flag,
' after which the affected rows turn silver, and a silver row disables the action buttons when
' selected. Column widths are saved in m_ColumnHeaderWidth so the collapsed detail view can be
' restored. Closing asks for confirmation, and the sockets are released only on Yes.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once after the form first appears: it builds the broadcast socket on top of _CmsUdpMgr
    ''' and sends the first query with False, where a manual reload passes True.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        IBroadcast = New MySocket(_CmsUdpMgr)
        IBroadcast.SendQuery(False)
        tmrClock.Enabled = True

        ' Saves the widths before any collapse, so m_ColumnHeaderWidth holds real widths before
        ' anything restores from it.
        ColumnHeaderWidth_Save(True)
        If (IsEnterprise) Then
            btnExpansion.Visible = False
        Else
            btnExpansion.Visible = True
            ' Runs the same toggle a user click would, so general editions open with the detail
            ' columns set by btnExpansion_Click.
            btnExpansion.PerformClick()
        End If

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The clock stops while the confirm box is up, so no periodic query fires mid-question; on
        ' No it is restarted.
        tmrClock.Enabled = False
        Dim IsClose As Boolean = (MessageBox.Show(lblMsg2.Text, lblMsg0.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
        If (IsClose) Then
            ' The CMS relay and the broadcast socket are disposed only on a confirmed close.
            CloseCmsUdpMgr()
            IBroadcast.Dispose() : IBroadcast = Nothing
            If (Not IsNothing(MySetNameMgr)) Then : MySetNameMgr.Dispose() : MySetNameMgr = Nothing : End If
        Else
            ' Cancelling keeps the form open, and IBroadcast and the CMS relay stay alive.
            e.Cancel = True
            tmrClock.Enabled = True
        End If
    End Sub

    Private Sub btnModifyDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifyDevice.Click
        ' All four labels are filled only by lvwDevices_ItemSelectionChanged, so an empty one
        ' means no device has been selected yet.
        Dim IsZeroData As Boolean = (lblDataIP.Text.Trim = "" Or lblDataMAC.Text.Trim = "" Or lblDataPort.Text.Trim = "" Or lblDataType.Text.Trim = "")
        If (IsZeroData) Then Exit Sub

        Dim frm As New frmSetting
        ' IsModify is shared state, cleared before the dialog so that only a change reported
        ' during this dialog counts.
        IsModify = False
        frm.ShowDialog() : frm.Dispose() : frm = Nothing
        If (IsModify) Then
            ' The MAC label is the key, because device rows in lvwDevices are keyed by MAC.
            SetDrvColor(lblDataMAC.Text)
        End If
    End Sub

    ''' <summary>
    ''' Marks a device row silver and disables Modify; a MAC with no matching row is ignored. Silver
    ''' is the marker lvwDevices_ItemSelectionChanged reads to disable the action buttons for that
    ''' device.
    ''' </summary>
    Public Sub SetDrvColor(ByVal Mac As String)
        If (lvwDevices.Items.Count > 0) Then
            If (lvwDevices.Items.ContainsKey(Mac)) Then
                lvwDevices.Items(Mac).ForeColor = Color.Silver
                btnModifyDevice.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        ' The buffer and all three lists are emptied before the query, so replies rebuild the
        ' lists from nothing.
        IBroadcast.ClearBuffer()
        btnReload.Enabled = False
        lvwDevCount.Items.Clear()
        lvwMtcst.Items.Clear()
        lvwDevices.Items.Clear()
        lblDataDevCount.Text = "0"
        IBroadcast.SendQuery(True)
        ' The sleep blocks the UI thread for 200 ms while the button stays disabled.
        Threading.Thread.Sleep(200)
        btnReload.Enabled = True
    End Sub

    Private Sub lvwDevices_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwDevices.ItemSelectionChanged
        ' Only selection fills the labels; deselecting leaves the last device's values shown.
        If e.IsSelected Then
            Dim drv As ListViewItem = e.Item
            lblDataType.Text = drv.SubItems(enumCoh.Type).Text
            lblDataIP.Text = drv.SubItems(enumCoh.IP).Text
            lblDataPort.Text = drv.SubItems(enumCoh.Port).Text
            lblDataMAC.Text = drv.SubItems(enumCoh.Mac).Text
            lblDataStaticIP.Text = drv.SubItems(enumCoh.StaticIP).Text
            lblDataDeafultGateway.Text = drv.SubItems(enumCoh.DefGeteWay).Text
            lblDataDhcpTimeout.Text = drv.SubItems(enumCoh.DhcpTimeOut).Text
            lblDataDNSRegister.Text = drv.SubItems(enumCoh.DNS).Text
            lblDataDomainName.Text = drv.SubItems(enumCoh.WanDoman).Text
            lblDataPortNumber.Text = drv.SubItems(enumCoh.WanPort).Text
            lblDataDeafultSubMask.Text = drv.SubItems(enumCoh.SubMask).Text
            ' Connect, Reset and Fix follow Modify, so all four are off for a silver row, meaning
            ' one already changed, reset or fixed.
            btnModifyDevice.Enabled = Not drv.ForeColor.Equals(Color.Silver)
            btnConnect.Enabled = btnModifyDevice.Enabled
            btnReset.Enabled = btnModifyDevice.Enabled
            btnFix.Enabled = btnModifyDevice.Enabled
        End If
    End Sub

    Private Sub tmrClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        lblClock.Text = Format(Now, "yyyy/MM/dd HH:mm:ss")
        ' Queries go out when the current second is a multiple of ReloadSec. With ReloadSec = 5,
        ' 12:00:15 gives 15 Mod 5 = 0 and sends, while 12:00:16 gives 1 and skips. If the timer
        ' ticks twice within such a second, the query is sent twice.
        If (Now.Second Mod ReloadSec = 0) Then
            IBroadcast.SendQuery(False)
            IBroadcast.QryOtherSeting()
        End If

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim drvCollection As ListView.SelectedListViewItemCollection = lvwDevices.SelectedItems
        ' The collection is live and tied to the list's selection, so a reset with nothing
        ' selected does nothing.
        If drvCollection.Count = 0 Then Exit Sub
        btnReset.Enabled = False
        If (MessageBox.Show(lblMsg3.Text, lblMsg0.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            For Each drv As ListViewItem In drvCollection
                Dim strMac As String = drv.SubItems(enumCoh.Mac).Text
                ' In a single-line If, both colon-separated statements are conditional, so only
                ' rows with a MAC are reset and turned silver.
                If strMac <> "" Then IBroadcast.DeviceReset(strMac) : drv.ForeColor = Color.Silver
            Next
        End If
        btnReset.Enabled = True
    End Sub

    Private Sub cbxLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLanguage.SelectedIndexChanged
        ' During form load, picking the language already in use does nothing; any other change
        ' reloads and reapplies the language file.
        If (IsLoadFrmMain AndAlso myMultiLang.CurrentLang = cbxLanguage.SelectedIndex) Then Exit Sub
        myMultiLang.CurrentLang = cbxLanguage.SelectedIndex
        myMultiLang.SaveLangMenu()
        myMultiLang.LoadLangFile()
        myMultiLang.LoadLang(Me)
        If (IsEnterprise) Then
            ' The title is rebuilt because LoadLang overwrites the labels it is made from.
            lblTitle.Text = lblMsg0.Text & " v" & Application.ProductVersion & "  Enterprise"
        Else
            lblTitle.Text = lblMsg0.Text & " v" & Application.ProductVersion & "  General"
        End If
        ' Column headers take their text from label controls that LoadLang fills, so LoadColTxt
        ' must run after LoadLang.
        LoadColTxt()
    End Sub

    ''' <summary>
    ''' One handler serves all three caption buttons and tells them apart by control name.
    ''' </summary>
    Private Sub picMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click, picMin.Click, picMax.Click
        Dim sForm As PictureBox = sender
        Select Case sForm.Name
            Case picMin.Name : Me.WindowState = FormWindowState.Minimized
            ' Maximize toggles only between Normal and Maximized; from any other state it returns
            ' to Normal.
            Case picMax.Name : Me.WindowState = IIf(Me.WindowState = FormWindowState.Normal, FormWindowState.Maximized, FormWindowState.Normal)
            Case picExit.Name : Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The three caption images have suffix _1 for idle, _2 for hover and _3 for pressed; the left
    ''' button shows pressed.
    ''' </summary>
    Private Sub picMin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseDown, picMin.MouseDown, picMax.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim sForm As PictureBox = sender
            Select Case sForm.Name
                Case picMin.Name : sForm.Image = My.Resources.setup_4_3
                Case picMax.Name : sForm.Image = My.Resources.setup_3_3
                Case picExit.Name : sForm.Image = My.Resources.setup_5_3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Leaving the control returns it to the idle image.
    ''' </summary>
    Private Sub picMin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.MouseLeave, picMin.MouseLeave, picMax.MouseLeave
        Dim sForm As PictureBox = sender
        Select Case sForm.Name
            Case picMin.Name : sForm.Image = My.Resources.setup_4_1
            Case picMax.Name : sForm.Image = My.Resources.setup_3_1
            Case picExit.Name : sForm.Image = My.Resources.setup_5_1
        End Select
    End Sub

    ''' <summary>
    ''' Any movement over the control, including while a button is held, shows the hover image.
    ''' </summary>
    Private Sub picMin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseMove, picMin.MouseMove, picMax.MouseMove
        Dim sForm As PictureBox = sender
        Select Case sForm.Name
            Case picMin.Name : sForm.Image = My.Resources.setup_4_2
            Case picMax.Name : sForm.Image = My.Resources.setup_3_2
            Case picExit.Name : sForm.Image = My.Resources.setup_5_2
        End Select
    End Sub

    ''' <summary>
    ''' Release restores the idle image, just as leaving does.
    ''' </summary>
    Private Sub picMin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseUp, picMin.MouseUp, picMax.MouseUp
        Dim sForm As PictureBox = sender
        Select Case sForm.Name
            Case picMin.Name : sForm.Image = My.Resources.setup_4_1
            Case picMax.Name : sForm.Image = My.Resources.setup_3_1
            Case picExit.Name : sForm.Image = My.Resources.setup_5_1
        End Select
    End Sub

    ''' <summary>
    ''' Count rows are keyed by the type's enum name, and the second subitem holds the count as
    ''' text. A row showing "2" becomes "3"; a new type starts at "1".
    ''' </summary>
    Private Sub AddDeviceCount(ByVal tType As MySocket.enumTypeID)
        If (lvwDevCount.Items.ContainsKey(tType.ToString)) Then
            Dim Lv As ListViewItem = lvwDevCount.Items.Item(tType.ToString)
            Lv.SubItems(1).Text = (Val(Lv.SubItems(1).Text) + 1).ToString
        Else
            Dim LvNew As ListViewItem = lvwDevCount.Items.Add(tType.ToString, tType.ToString, "")
            LvNew.SubItems.Add("1")
        End If
    End Sub

    Private Sub LoadColTxt()
        lvwDevices.Columns(0).Text = lblCol0.Text
        lvwDevices.Columns(1).Text = lblCol1.Text
        lvwDevices.Columns(2).Text = lblCol2.Text
        lvwDevices.Columns(3).Text = lblCol3.Text
        lvwDevices.Columns(4).Text = lblCol4.Text
        lvwDevices.Columns(5).Text = lblCol5.Text
        lvwDevices.Columns(6).Text = lblCol6.Text
        lvwDevices.Columns(7).Text = lblCol7.Text
        lvwDevices.Columns(8).Text = lblCol8.Text
        lvwDevices.Columns(9).Text = lblCol9.Text
        lvwDevices.Columns(10).Text = lblCol10.Text
        lvwDevices.Columns(11).Text = lblCol11.Text
        lvwDevices.Columns(12).Text = lblCol12.Text
        lvwDevices.Columns(13).Text = lblCol13.Text
        ' Column headers are set by index, so their order must match the lblCol labels one to one.
        lvwDevices.Columns(CLM_HD_NUM).Text = lblCol14.Text
        lvwDevices.Columns(15).Text = lblCol15.Text

        lvwMtcst.Columns(0).Text = lblMsg8.Text
        lvwMtcst.Columns(1).Text = lblMsg9.Text
        lvwMtcst.Columns(2).Text = lblMsg10.Text
        lvwMtcst.Columns(3).Text = lblMsg11.Text
        lvwMtcst.Columns(4).Text = lblMsg12.Text
        lvwMtcst.Columns(5).Text = lblMsg13.Text
        lvwMtcst.Columns(6).Text = lblMsg14.Text

        ' Tag True means the detail columns are collapsed, matching the text btnExpansion_Click sets.
        btnExpansion.Text = IIf(btnExpansion.Tag, lblMsg4.Text, lblMsg5.Text)
        colType.Text = lblMsg6.Text
        colCount.Text = lblMsg7.Text
    End Sub

    ''' <summary>
    ''' The type label is read as "Name:...", and the part before the colon must be an enum member
    ''' name or Enum.Parse throws. The port must parse as a UShort, that is 0 to 65535.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If (lblDataIP.Text.Trim = "" Or lblDataMAC.Text.Trim = "") Then Exit Sub
        If (lblDataPort.Text.Trim = "" Or lblDataType.Text.Trim = "") Then Exit Sub

        Dim ty As MySocket.enumTypeID
        ty = [Enum].Parse(GetType(MySocket.enumTypeID), lblDataType.Text.Split(":")(0))
        frmConnect.ShowDialog(Me, ty, lblDataMAC.Text, lblDataIP.Text, UShort.Parse(lblDataPort.Text))
    End Sub

    ''' <summary>
    ''' Exports language strings from this form and the default instances of five other forms, so
    ''' each must be listed here to appear in the file.
    ''' </summary>
    Private Sub btnExportLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportLang.Click
        Dim lstForm As New List(Of Form)
        With lstForm
            .Add(Me)
            .Add(frmConnect)
            .Add(frmSetting)
            .Add(frmNVD)
            .Add(frmFix)
            .Add(frmFwUpdate)
        End With
        myMultiLang.ExportLangFile(lstForm)
        MsgBox("Finished")
    End Sub

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        myMultiLang.LoadLangMenu()
        myMultiLang.LoadLangFile()
        myMultiLang.LoadLang(Me)
        LoadColTxt()

    End Sub

    Private Sub lvwDevices_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDevices.ColumnClick
        ' The sort direction is one value for the whole list, not one per column. After an
        ' ascending sort on column 2, clicking column 5 sorts descending.
        Sorting = IIf(Sorting = Windows.Forms.SortOrder.Ascending, Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
        lvwDevices.ListViewItemSorter = New clsListviewSorter(e.Column, Sorting)
        lvwDevices.Sort()
    End Sub

    Private Sub lvwDevCount_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDevCount.ColumnClick
        ' The count list keeps its own direction, separate from the device list.
        CountSorting = IIf(CountSorting = Windows.Forms.SortOrder.Ascending, Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
        lvwDevCount.ListViewItemSorter = New clsListviewSorter(e.Column, CountSorting)
        lvwDevCount.Sort()
    End Sub

    Private Sub btnFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFix.Click
        Dim IsZero As Boolean = lvwDevices.SelectedItems.Count = 0
        If (IsZero) Then Exit Sub

        Dim myfrmFix As New frmFix
        IsModify = False
        ' As with Modify, IsModify tells whether frmFix changed something; if so, every selected
        ' row is turned silver.
        myfrmFix.ShowDialog() : myfrmFix.Dispose() : myfrmFix = Nothing
        If (IsModify) Then
            For Each MyDrv As ListViewItem In lvwDevices.SelectedItems
                Dim strMac As String = MyDrv.SubItems(enumCoh.Mac).Text
                SetDrvColor(strMac)
            Next
        End If

    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click, btnImport.Click
        Dim btn As Button = sender
        Select Case btn.Name
            Case btnImport.Name
                ' The import window opens only when the import produced at least one entry in
                ' dicDevList.
                DevSeting.ImportFile()
                If (DevSeting.dicDevList.Count > 0) Then frmDevImport.Show()
            Case btnExport.Name
                DevSeting.ExportFile(lvwDevices, lvwMtcst)
        End Select
    End Sub

    ''' <summary>
    ''' Holds the single open firmware window; a non-Nothing value both stops a second window and
    ''' pauses tmrUpdateUI's refresh.
    ''' </summary>
    Private WithEvents _FwUpdate As frmFwUpdate

    Private Sub _FwUpdate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _FwUpdate.FormClosed
        ' Clearing the reference lets the button open a new window and resumes UI updates.
        _FwUpdate = Nothing
    End Sub

    Private Sub btnFwUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFwUpdate.Click
        If (IsNothing(_FwUpdate)) Then
            _FwUpdate = New frmFwUpdate
            _FwUpdate.Show(Me)
        End If
    End Sub

    Private Sub lblTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown, tlpLogo.MouseDown, picLogo.MouseDown
        ' sender is late-bound. The result equals the cursor's screen position minus the form's
        ' location at press time. With the form at (100,50) and a press at screen (300,70), the
        ' offset is (200,20).
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub

    Private Sub lblTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove, tlpLogo.MouseMove, picLogo.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim curPos As Point = sender.PointToScreen(New Point(e.X, e.Y))
            ' The form moves with the cursor by the stored offset, less the border height.
            ' Dragging the earlier example to screen (350,90) puts the form at (150,70) minus that
            ' height.
            curPos.Offset(OffsetPoint.X * -1, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)

            Me.Location = curPos
        End If
    End Sub


    Private Sub lvwMtcst_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwMtcst.ColumnClick
        ' The multicast list keeps its own sort direction.
        MtcstSorting = IIf(MtcstSorting = Windows.Forms.SortOrder.Ascending, Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
        lvwMtcst.ListViewItemSorter = New clsListviewSorter(e.Column, MtcstSorting)
        lvwMtcst.Sort()
    End Sub

    Private Sub btnExpansion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpansion.Click
        ' Enterprise editions hide this button and never collapse columns.
        If (IsEnterprise) Then Exit Sub

        Const hideColIdx As Integer = 13
        Dim i As Integer

        ' The button is disabled for the duration of the change, then re-enabled.
        btnExpansion.Enabled = False

        ' Tag True means collapsed: saved widths are restored. Otherwise the current widths are
        ' saved first, so a user's resizing survives the next restore.
        If (btnExpansion.Tag = True) Then
            btnExpansion.Text = lblMsg5.Text
            Me.ColumnHeaderWidth_Save(False)
        Else
            btnExpansion.Text = lblMsg4.Text
            Me.ColumnHeaderWidth_Save(True)
            ' Columns 4 up to CLM_HD_NUM are hidden by zero width, except column 13; columns 0 to
            ' 3 always stay.
            For i = 4 To CLM_HD_NUM
                If (i = hideColIdx) Then
                Else
                    lvwDevices.Columns(i).Width = 0
                End If
            Next
        End If

        ' Tag is flipped after the change, so the next click takes the other branch.
        btnExpansion.Tag = Not btnExpansion.Tag

        btnExpansion.Enabled = True
    End Sub
    ''' <summary>
    ''' Covers the same index range, 0 to CLM_HD_NUM, that both loops in ColumnHeaderWidth_Save
    ''' walk.
    ''' </summary>
    Private m_ColumnHeaderWidth(0 To CLM_HD_NUM) As Integer

    ''' <summary>
    ''' True copies the current widths into the array; False writes the array back to the columns.
    ''' </summary>
    Private Sub ColumnHeaderWidth_Save(ByVal IsSave As Boolean)
        Dim i As Integer
        If (IsSave) Then
            For i = 0 To CLM_HD_NUM
                m_ColumnHeaderWidth(i) = lvwDevices.Columns(i).Width
            Next
        Else
            For i = 0 To CLM_HD_NUM
                lvwDevices.Columns(i).Width = m_ColumnHeaderWidth(i)
            Next
        End If
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F12 toggles the debug flag and, with it, the visibility of the set-name button.
        If (e.Control AndAlso e.KeyCode = Keys.F12) Then
            _IsDbgMode = Not _IsDbgMode
            Console.WriteLine("_IsDbgMode = {0}", _IsDbgMode)
            btnSetNameToMac.Visible = _IsDbgMode
        End If
    End Sub

    Private _IsDbgMode As Boolean = False

    Private Sub btnSetNameToMac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNameToMac.Click
        ' Queues a set-name job for each current device of the listed types, with fixed empty
        ' defaults, then starts the manager on this form with no progress bar.
        For Each myDev As MySocket.clsNewDevice In MySocket.dicCurDevice.Values
            Select Case myDev.TypeID
                Case MySocket.enumTypeID.HC_FOR_HC70, MySocket.enumTypeID.HC_FOR_YP2A_ID_AWARE, MySocket.enumTypeID.HC_FOR_ENVD_AREC, MySocket.enumTypeID.HC_FOR_HC80, MySocket.enumTypeID.HC_FOR_HC701, MySocket.enumTypeID.HC_FOR_IP2SPEAK, MySocket.enumTypeID.UMT100
                    With myDev
                        MySetNameMgr.AddSetName(.Mac, .TypeID, .IP, .PORT, .ChCount, "", Nothing, False, Nothing)
                    End With
            End Select
        Next
        MySetNameMgr.RefForm = Me
        MySetNameMgr.pbr = Nothing
        MySetNameMgr.START()
    End Sub

    ''' <summary>
    ''' Guards UpdateUI against re-entry while a pass is still running.
    ''' </summary>
    Private _IsUpdatingUI As Boolean = False

    Private Sub tmrUpdateUI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateUI.Tick
        ' Refresh pauses while the firmware update window is open.
        If (IsNothing(_FwUpdate)) Then UpdateUI()
    End Sub

    Private Sub UpdateUI()
        If (_IsUpdatingUI = False) Then
            _IsUpdatingUI = True
            ' The dictionary values are copied under its lock, so the slower list updates run
            ' without holding it. With no devices, colDev stays Nothing and the counts keep their
            ' old values.
            Dim colDev() As MySocket.clsNewDevice = Nothing
            SyncLock MySocket.dicCurDevice
                If (MySocket.dicCurDevice.Count > 0) Then
                    ReDim colDev(MySocket.dicCurDevice.Count - 1)
                    MySocket.dicCurDevice.Values.CopyTo(colDev, 0)
                End If
            End SyncLock
            If (Not IsNothing(colDev) AndAlso colDev.Length > 0) Then
                Dim LockCnt As Integer = 0
                For Each Dev As MySocket.clsNewDevice In colDev
                    With Dev
                        If (.IsLock) Then LockCnt += 1

                        ' Each flag triggers its own update and is cleared after it, so a change
                        ' is applied once. A new device and a found device both go through
                        ' UpdateFindDev.
                        If (.UpdateIsNew OrElse .UpdateFindDev) Then
                            Me.UpdateFindDev(Dev)
                            .UpdateIsNew = False
                            .UpdateFindDev = False
                        End If

                        If (.UpdateIsLock) Then
                            Me.UpdateLockState(Dev)
                            .UpdateIsLock = False
                        End If

                        If (.UpdateSubMask) Then
                            Me.UpdateSubMask(Dev)
                            .UpdateSubMask = False
                        End If

                        If (.UpdateBaudrate) Then
                            Me.UpdateBaudrate(Dev)
                            .UpdateBaudrate = False
                        End If

                        If (.UpdateName) Then
                            Me.UpdateNameInfo(Dev)
                            .UpdateName = False
                        End If

                        If (.UpdateMtcstSet) Then
                            Me.UpdateMtcstSet(Dev)
                            .UpdateMtcstSet = False
                        End If

                        If (.UpdateTcpCount) Then
                            Me.UpdateTcpCount(Dev)
                            .UpdateTcpCount = False
                        End If
                    End With
                Next
                ' The device count comes from the list's rows, not from the dictionary.
                lblDataDevCount.Text = lvwDevices.Items.Count
                ' The lock label is written only when its text would change.
                If (Not lblLockCount.Text = LockCnt.ToString) Then lblLockCount.Text = LockCnt.ToString
            End If

            _IsUpdatingUI = False
        End If
    End Sub
End Class
