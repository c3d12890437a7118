''' <summary>
''' Edits the settings of one clsNVD device and uploads a firmware image to it. Show stores the
''' device and sets the shared IsLoadfrmNVD flag. Load fills the controls from the device and
''' subscribes to FWUploadProgress, and FormClosing unsubscribes and raises frmClosed with the same
''' device. Change handlers mark the form edited unless LoadSettings is filling the controls, so
''' Exit can ask before discarding edits. SaveSettings validates the inputs and writes values back
''' to the device, while btnUpdate_Click packs the image into 192-byte packets in
''' clsNVD.FW192Buffer, starts the upload and leaves tmrFW to watch progress and timeouts.
''' </summary>
Public Class frmNVD

#Region "Auto Count Instance BlockStart"
    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        myMultiLang.LoadLang(Me)

    End Sub
#End Region 'Auto Count Instance BlockEnd

#Region "Shared/New/Enent"
    ''' <summary>
    ''' Raised from FormClosing with the device passed to Show, and only while IsLoadfrmNVD is still
    ''' True.
    ''' </summary>
    Public Event frmClosed(ByVal nvd As clsNVD)
    ''' <summary>
    ''' Shared by every instance: Show sets it and FormClosing clears it, so frmClosed is raised
    ''' once per Show.
    ''' </summary>
    Public Shared IsLoadfrmNVD As Boolean = False
#End Region 'Shared Block

#Region "Declaration"
    Private _NVD As clsNVD = Nothing
    ''' <summary>
    ''' True while LoadSettings writes into the controls, so that their change events do not mark
    ''' the form as edited.
    ''' </summary>
    Private _loading As Boolean = False
    Private _edited As Boolean = False
    ''' <summary>
    ''' Reset when an upload starts and on each accepted progress report; tmrFW measures both
    ''' timeouts from it.
    ''' </summary>
    Private LastResponseTime As DateTime = Now
    ''' <summary>
    ''' Applies once progress reaches 100, while the device reports its upgrade status.
    ''' </summary>
    Private UpgradeTimeoutSec As Integer = 300
    ''' <summary>
    ''' Applies while progress is below 100, that is, while packets are still being sent.
    ''' </summary>
    Private SendTimeoutSec As Integer = 15

#End Region 'Declaration Block

#Region "Methods"
    ''' <summary>
    ''' Use this overload rather than the base Show, because Load and FormClosing dereference _NVD.
    ''' </summary>
    Public Overloads Sub Show(ByVal owner As System.Windows.Forms.IWin32Window, ByVal nvd As clsNVD)
        IsLoadfrmNVD = True
        _NVD = nvd
        MyBase.Show(owner)
    End Sub

#End Region 'Methods Block

#Region "Event Handles"

    Private Sub frmNVD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' btnUpdate_Click disables the form during an upload, so it is enabled again here.
        Me.Enabled = True
        ' Detaches the device's progress event so that it no longer calls into this form after it
        ' closes.
        RemoveHandler _NVD.FWUploadProgress, AddressOf FWUploadProgress
        If IsLoadfrmNVD = True Then
            IsLoadfrmNVD = False
            RaiseEvent frmClosed(_NVD)
        End If
    End Sub

    Private Sub frmNVD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLogoBigImage(picLogo)
        LoadSettings()
        AddHandler _NVD.FWUploadProgress, AddressOf FWUploadProgress
    End Sub

    Private Sub LoadSettings()

        _loading = True
        txtDeviceName.Text = _NVD.DeviceName
        With _NVD.CMSSettings
            ' Any video type other than NTSC is shown as PAL.
            If .VideoType = clsNVD.enumVideoType.NTSC Then rbNTSC.Checked = True Else rbPAL.Checked = True
        End With

        gbSensor.Enabled = _NVD.SupportSensor
        chkSensorEn.Checked = _NVD.SensorEnabled
        chkNC.Checked = _NVD.SensorNC
        cboRate.Text = CUInt(_NVD.BaudRate)

        ' Tag holds the HDMI flag the list was built for, so the list is rebuilt only when that
        ' flag differs; otherwise the current items and selection are kept.
        If _NVD.IsHDMI <> cboOutDevice.Tag Then
            cboOutDevice.Items.Clear()
            If _NVD.IsHDMI Then
                cboOutDevice.Items.AddRange(New String() {"VGA", "HDMI"})
            Else
                cboOutDevice.Items.AddRange(New String() {"VGA", "CVBS", "YPbPr"})
            End If
            cboOutDevice.Tag = _NVD.IsHDMI
        End If

        ' An output type of 0 leaves the selection untouched; any other value selects index value
        ' - 1. For example, 2 selects the second item, and SaveSettings adds the 1 back.
        If CByte(_NVD.OutDeviceType) <> 0 Then
            Dim idx = CByte(_NVD.OutDeviceType) - 1
            If cboOutDevice.SelectedIndex <> idx Then
                cboOutDevice.SelectedIndex = idx

            End If
        End If

        If _NVD.SupportSpeedMode Then
            ' The speed mode value is used directly as the list index.
            cboMode.SelectedIndex = _NVD.SpeedMode
            cboMode.Enabled = True
        Else
            cboMode.SelectedIndex = 0
            cboMode.Enabled = False

        End If

        Dim IP As String = ""
        Dim PortStr As String = ""
        Dim ID As String = ""
        Dim Password As String = ""

        With _NVD
            ' Only the first camera of the first group is read, under the SyncGroupList lock; if
            ' Groups is Nothing, all four fields stay empty.
            SyncLock .SyncGroupList
                If Not IsNothing(.Groups) AndAlso Not IsNothing(.Groups(0).MacInfo) Then
                    With .Groups(0).MacInfo(0)
                        IP = .IP
                        PortStr = .Port.ToString
                        ID = .ID
                        Password = .Passwd
                    End With
                End If
            End SyncLock
        End With
        txtIP.Text = IP
        txtPort.Text = PortStr
        txtUID.Text = ID
        txtPWD.Text = Password
        ' Filled with the same password, so that saving without changes passes the match check.
        txtConfirm.Text = Password
        _loading = False
        _edited = False
    End Sub

    Private Sub CharChecker(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP.KeyPress, _
        txtDeviceName.KeyPress, txtPort.KeyPress, txtUID.KeyPress, txtPWD.KeyPress, _
        txtConfirm.KeyPress

        ' Name and IP refuse the listed characters and the double quote, Port takes digits and
        ' backspace, and the user, password and confirm boxes take ASCII letters, digits and
        ' backspace.
        If sender.Equals(txtIP) OrElse sender.Equals(txtDeviceName) Then
            '過濾非法字元
            If "\/:*?<>|,&'".Contains(e.KeyChar.ToString) OrElse e.KeyChar = ControlChars.Quote Then
                e.Handled = True
            End If
        ElseIf sender.Equals(txtPort) Then
            If (e.KeyChar < "0" OrElse e.KeyChar > "9") AndAlso e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        ElseIf sender.Equals(txtUID) OrElse sender.Equals(txtPWD) OrElse sender.Equals(txtConfirm) Then
            Dim c As Char = e.KeyChar
            If c >= "0"c AndAlso c <= "9"c Then
            ElseIf (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "A"c AndAlso c <= "Z"c) Then
            ElseIf c = ControlChars.Back Then

            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' When there are unsaved edits, No keeps the form open and Yes closes it without saving.
        If _edited = True AndAlso MsgBox(lblMsg0.Text, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub '儲存放棄設定
        End If
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Trims the box in place, so the saved values carry no surrounding spaces; on empty text it
    ''' shows the message, focuses the box and returns True.
    ''' </summary>
    Private Function IsNullTxt(ByVal ShowTxt As String, ByVal FocusBox As TextBox) As Boolean
        FocusBox.Text = Trim(FocusBox.Text)
        If FocusBox.Text = "" Then
            MsgBox(ShowTxt)
            FocusBox.Focus()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Every check runs before anything is sent to the device, and the first check that fails stops
    ''' the save.
    ''' </summary>
    Private Sub SaveSettings()
        '儲存設定... 
        If IsNullTxt(lblMsg1.Text, txtDeviceName) Then
            Exit Sub
        End If
        If IsNullTxt(lblMsg2.Text, txtIP) Then
            Exit Sub
        End If
        If IsNullTxt(lblMsg3.Text, txtPort) Then
            Exit Sub
        End If
        ' A port above 65535, or pasted text that is no number, is asked for again before any
        ' setting is sent.
        Dim port As UInt16
        If Not UInt16.TryParse(txtPort.Text, port) Then
            MsgBox(lblMsg3.Text)
            txtPort.Focus()
            Exit Sub
        End If
        If IsNullTxt(lblMsg4.Text, txtUID) Then
            Exit Sub
        End If
        If IsNullTxt(lblMsg5.Text, txtPWD) Then
            Exit Sub
        End If
        If IsNullTxt(lblMsg6.Text, txtConfirm) Then
            Exit Sub
        End If
        If txtPWD.Text <> txtConfirm.Text Then
            MsgBox(lblMsg7.Text)
            Exit Sub
        End If
        ' The device name is sent only if it differs from the current one.
        If _NVD.DeviceName <> txtDeviceName.Text Then _NVD.SetDeviceName(txtDeviceName.Text)
        Dim changed As Boolean = False
        ' The video type is changed on the local cms and assigned back only when the chosen radio
        ' button differs from the current type.
        Dim cms As clsNVD.stCMSSet = _NVD.CMSSettings
        With cms
            If .VideoType = clsNVD.enumVideoType.NTSC Then
                If rbPAL.Checked Then
                    .VideoType = clsNVD.enumVideoType.PAL
                    changed = True
                End If
            Else
                If rbNTSC.Checked Then
                    .VideoType = clsNVD.enumVideoType.NTSC
                    changed = True
                End If
            End If
        End With
        If changed Then _NVD.CMSSettings = cms

        If _NVD.SupportSensor Then
            If _NVD.SensorEnabled <> chkSensorEn.Checked OrElse _NVD.SensorNC <> chkNC.Checked Then
                _NVD.SetSensor(chkSensorEn.Checked, chkNC.Checked)
            End If
        End If

        ' Index 0 is replaced by index 3 before the comparison, so the rate sent is never the
        ' first item.
        If cboRate.SelectedIndex = 0 Then cboRate.SelectedIndex = 3
        ' Compares the current rate as text with the combo text, and sends the parsed value only
        ' when they differ.
        If _NVD.BaudRate.ToString <> cboRate.Text Then _NVD.BaudRate = UInt16.Parse(cboRate.Text)

        ' The selected index plus 1 gives the enum value, for example index 1 gives 2; a result
        ' equal to none is never sent.
        Dim dt = CType(cboOutDevice.SelectedIndex + 1, clsNVD.enumOutDeviceType)
        If dt <> clsNVD.enumOutDeviceType.none AndAlso _NVD.OutDeviceType <> dt Then
            _NVD.OutDeviceType = dt
        End If

        If _NVD.SupportSpeedMode Then
            ' Sent on every save without comparison, but only when the device supports speed mode.
            _NVD.SpeedMode = cboMode.SelectedIndex
        End If
        ' Groups is replaced by one group holding one camera with a fixed group name, camera name
        ' and ShowType, and this is sent on every successful save.
        Dim grps(0) As clsNVD.stGroup
        grps(0).MacInfo = New clsNVD.stMacList(0) {}
        Dim i = 0
        Dim j = 0
        grps(i).MacInfo(j).IP = txtIP.Text
        grps(i).MacInfo(j).Port = port
        grps(i).MacInfo(j).ID = txtUID.Text
        grps(i).MacInfo(j).Passwd = txtPWD.Text
        grps(i).MacInfo(j).CameraName = "camera"
        grps(i).GroupName = "Grp0"
        grps(i).ShowType = 1
        _NVD.Groups = grps
        _edited = False

    End Sub

    ''' <summary>
    ''' Marks the form edited only for changes the user makes, not for those made by LoadSettings.
    ''' </summary>
    Private Sub SetQuerySave()
        If _loading = False Then
            _edited = True
        End If
    End Sub

    Private Sub rbNTSC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNTSC.CheckedChanged, rbPAL.CheckedChanged
        SetQuerySave()
    End Sub

    Private Sub cboOutDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOutDevice.SelectedIndexChanged
        SetQuerySave()
    End Sub

    Private Sub txtDeviceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeviceName.TextChanged, txtIP.TextChanged, _
        txtPort.TextChanged, txtUID.TextChanged, txtPWD.TextChanged, txtConfirm.TextChanged
        SetQuerySave()
    End Sub

    Public Sub CloseSettings()
        Me.Close()
    End Sub

    Private Sub chkNC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNC.CheckedChanged
        ' The caption follows the state: NC when checked, NO when not.
        chkNC.Text = IIf(chkNC.Checked, "NC", "NO")
        SetQuerySave()
    End Sub

    Private Sub cboRate_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRate.SelectedIndexChanged
        SetQuerySave()
    End Sub

    Private Sub btnLoadFW_Click(sender As Object, e As System.EventArgs) Handles btnLoadFW.Click
        Dim ofd As New OpenFileDialog
        ofd.FileName = ""
        ofd.Filter = "img (*.img)|*.img"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFW.Text = ofd.FileName

        End If
        ofd.Dispose()
    End Sub

    Private Sub txtFW_TextChanged(sender As Object, e As System.EventArgs) Handles txtFW.TextChanged
        ' Text changes made before the form is visible are ignored. The Update button is enabled
        ' only when the path names an existing file, and its size is shown.
        If Me.Visible Then
            If txtFW.Text <> "" AndAlso My.Computer.FileSystem.FileExists(txtFW.Text) Then
                btnUpdate.Enabled = True
                lblFWInfo.Text = "Size: " & My.Computer.FileSystem.GetFileInfo(txtFW.Text).Length.ToString & " Bytes"
            Else
                btnUpdate.Enabled = False
                lblFWInfo.Text = "Size: 0 Bytes"

            End If
        End If
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As System.EventArgs) Handles btnUpdate.Click
        If MsgBox(lblMsg8.Text, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(txtFW.Text) Then Exit Sub
        ' The whole image is read into memory after the user confirms.
        Dim fw As Byte() = My.Computer.FileSystem.ReadAllBytes(txtFW.Text)

        Dim err As Boolean = False
        Dim vn As String = ""
        ' An image is accepted only if it has at least 500 bytes and ends with the six ASCII bytes
        ' TXLPFW; otherwise lblMsg11 is shown and nothing is sent.
        If fw.Length < 500 Then
            err = True
        Else
            vn = System.Text.Encoding.ASCII.GetString(fw, fw.Length - 6, 6)
            If vn <> "TXLPFW" Then
                err = True
            End If
        End If
        If err Then
            MsgBox(lblMsg11.Text)
            Exit Sub
        End If

        ' The 10 extra bytes are the header written below (1 + 4 + 1 + 4). For example, a
        ' 1000-byte image gives fileSize 1010.
        Dim fileSize As UInt32 = CUInt(fw.Length + 10)
        Dim dataSize As UInt32 = CUInt(fw.Length)


        ' The header is a type byte, fileSize, a zero byte and dataSize, followed by the image.
        ' Array.Reverse puts each size most-significant byte first on little-endian hosts.
        Dim ms As New System.IO.MemoryStream
        ms.WriteByte(&H18)
        Dim b() As Byte = BitConverter.GetBytes(fileSize)
        Array.Reverse(b)
        ms.Write(b, 0, 4)
        ms.WriteByte(&H0)
        b = BitConverter.GetBytes(dataSize)
        Array.Reverse(b)
        ms.Write(b, 0, 4)
        ms.Write(fw, 0, dataSize)

        Dim bs() As Byte = ms.ToArray
        ' This is the index of the last 180-byte chunk. For example, 1010 bytes give 1009 \ 180 =
        ' 5, so the chunks are numbered 0 to 5.
        Dim ll As UInt16 = CUShort((bs.Length - 1) \ 180)
        b = BitConverter.GetBytes(ll)
        Array.Reverse(b)
        ' The buffer is shared, so packets from any earlier image are removed first.
        clsNVD.FW192Buffer.Clear()
        ' Each packet has seven fixed bytes, then the chunk number (the buffer count before Add),
        ' the last chunk index, a byte at offset 11 filled later, and 180 payload bytes, making
        ' 192 bytes in all.
        For fs = 0 To bs.Length - 1 Step 180
            ms.SetLength(0)
            ms.WriteByte(&H54)
            ms.WriteByte(&H4C)
            ms.WriteByte(&H58)
            ms.WriteByte(&H50)
            ms.WriteByte(&H0)
            ms.WriteByte(&H18)
            ms.WriteByte(&H0)
            Dim chNo() As Byte = BitConverter.GetBytes(CUShort(clsNVD.FW192Buffer.Count))
            Array.Reverse(chNo)
            ms.Write(chNo, 0, 2)
            ms.Write(b, 0, 2)
            ms.WriteByte(&H0)
            ' The last chunk is padded with zeros. For example, with 1010 bytes, fs = 900 gives l
            ' = 110 and 70 zero bytes.
            If bs.Length - 180 >= fs Then
                ms.Write(bs, fs, 180)
            Else
                Dim l = bs.Length - fs
                ms.Write(bs, fs, l)
                ms.Write(New Byte(180 - l - 1) {}, 0, 180 - l)
            End If
            Dim bb192() As Byte = ms.ToArray
            If bb192.Length < 192 Then
                ReDim Preserve bb192(191)
            End If
            ' Byte 11 is set from _NVD.MakeSUM only after the packet is complete.
            bb192(11) = _NVD.MakeSUM(bb192, 12)
            clsNVD.FW192Buffer.Add(bb192)
        Next
        ms.Dispose()
        ' The form stays disabled until FWClose. SSU_FLAG is set to -1 before UpdateFW so that the
        ' timer does not read the status left by an earlier run.
        Me.Enabled = False
        _NVD.SSU_FLAG = -1
        _NVD.UpdateFW()
        LastResponseTime = Now
        lblStat.Text = lblMsg9.Text
        tmrFW.Enabled = True
    End Sub

    Private Delegate Sub ivkFW(ByVal DeviceType As Byte, ByVal Ratio As Integer, ByVal MacAddr As String)
    ''' <summary>
    ''' Reports may arrive on another thread, so the call is re-invoked on the UI thread. Negative
    ''' ratios count as 0, ratios above 100 are ignored, and each accepted report refreshes
    ''' LastResponseTime.
    ''' </summary>
    Private Sub FWUploadProgress(ByVal DeviceType As Byte, ByVal Ratio As Integer, ByVal MacAddr As String)
        If Me.InvokeRequired Then
            Me.Invoke(New ivkFW(AddressOf FWUploadProgress), DeviceType, Ratio, MacAddr)
            Exit Sub
        End If
        If Ratio < 0 Then Ratio = 0
        If Ratio > 100 Then Exit Sub
        pbFW.Value = Ratio
        LastResponseTime = Now
    End Sub

    ''' <summary>
    ''' Stops the timer, re-enables the form and shows the message, then clicks Exit, which can
    ''' still ask about unsaved edits.
    ''' </summary>
    Private Sub FWClose(ByVal msg As String)
        tmrFW.Enabled = False
        Me.Enabled = True
        MsgBox(msg)
        btnExit.PerformClick()
    End Sub

    Private Sub tmrFW_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFW.Tick
        ' Below 100 percent, 15 seconds without a report ends the upload. At 100 the device's
        ' status decides between failure and success, or shows the upgrading text, and 300 seconds
        ' since the last report ends the wait.
        If pbFW.Value < 100 Then
            If Now.Subtract(LastResponseTime).TotalSeconds > SendTimeoutSec Then
                FWClose(lblMsg10.Text)
            End If
        Else
            Select Case _NVD.SSU_FLAG
                Case clsNVD.enumRC_SSU_Status_Flag.Failed
                    FWClose(lblMsg11.Text)
                Case clsNVD.enumRC_SSU_Status_Flag.Success
                    FWClose(lblMsg12.Text)
                Case clsNVD.enumRC_SSU_Status_Flag.Upgrading
                    lblStat.Text = lblMsg13.Text
            End Select
            If Now.Subtract(LastResponseTime).TotalSeconds > UpgradeTimeoutSec Then
                FWClose(lblMsg14.Text)
            End If
        End If
    End Sub

#End Region 'Event Handles Block

End Class
