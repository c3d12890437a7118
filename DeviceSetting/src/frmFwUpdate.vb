''' <summary>
''' Lists the devices held in the shared discovery table as rows of a grid, keeps a control
''' connection open to each one, and pushes a firmware image or EEPROM settings to the rows the user
''' has checked. lsvInit fills dicCurCamInfo once at load, binding each MAC to its grid row. After
''' the form is shown, a timer calls CheckAllConnect, which creates and connects a ClassWebCamPlug
''' for each MAC that has none in dicCamInfo. Device events other than LOGIN_STATE are marshalled to
''' the UI thread through Invoke before they touch the grid: SOCK_CONNECT starts a login, while
''' SOCK_CLOSE and a failed login drop the connection so a later tick rebuilds it. Closing the form
''' stops both timers, then disposes every open connection.
''' </summary>
Public Class frmFwUpdate

    ''' <summary>
    ''' Keyed by MAC and filled only by lsvInit; the handlers and CheckAllConnect read it on the UI
    ''' thread without a lock. A MAC missing from it makes every device event handler leave the grid
    ''' untouched.
    ''' </summary>
    Private dicCurCamInfo As New Dictionary(Of String, stCamInfo)
    ''' <summary>
    ''' Locked on every access because DelEvnHandler removes entries from device event threads. An
    ''' entry exists only while its connection is live, so a missing MAC means CheckAllConnect will
    ''' reconnect it.
    ''' </summary>
    Private dicCamInfo As New Dictionary(Of String, ClassWebCamPlug)

    ''' <summary>
    ''' Cursor offset from the window's top-left corner, set on MouseDown and subtracted on
    ''' MouseMove to drag the window.
    ''' </summary>
    Public OffsetPoint As Point

    ''' <summary>
    ''' Discovery data copied once at load, plus the grid row it fills. IP and PORT are what
    ''' CheckAllConnect connects to; later name and version changes go straight to the row's cells,
    ''' not back into this object.
    ''' </summary>
    Public Class stCamInfo
        Public Mac As String
        Public TypeID As MySocket.enumTypeID
        Public IP As String
        Public PORT As Integer
        Public Name As String
        Public FwVer As String
        Public RefRow As DataGridViewRow = Nothing
    End Class
    ''' <summary>
    ''' Column indices of dgvCamList. Cells are indexed by these integers, so the order must match
    ''' the grid's column order, with the checkbox column at 0.
    ''' </summary>
    Public Enum enumCoh
        IsCheck = 0
        DevName = 1
        Mac = 2
        IP = 3
        FwVer = 4
        Pbr = 5
    End Enum

#Region " [NCAM1_13M INIT] "
    ''' <summary>
    ''' btnInitEE_Click sends each Init table as EEPromInit and the matching UsrDef table as
    ''' EEPromUserDefConfig; the version prefix in that method picks which pair is used.
    ''' </summary>
    Private NCAM1_13M_Init() As Byte = {&H0, &H0, &H0}
#End Region

#Region " [NCAM1_13M UsrDef] "
    Private NCAM1_13M_UsrDef() As Byte = {&H0, &H0, &HC, &H4A, &H0, &H0, &H0, &H28, &H0, &HE}
#End Region

#Region " [NCAM1_TW9910 INIT] "
    Private NCAM1_TW9910_Init() As Byte = {&H0, &H0, &H0}
#End Region

#Region " [NCAM1_TW9910 UsrDef] "
    Private NCAM1_TW9910_UsrDef() As Byte = {&H0, &H80, &H0, &H4A, &H0, &H80, &H0, &H80, &H0, &H28}
#End Region

#Region " [NCAM1_OV7725 INIT] "
    Private NCAM1_OV7725_Init() As Byte = {&HF1, &H0, &H0, &H17, &H80, &H0, &H18, &H4A, _
                                           &H0, &H24, &H45, &H0, &H8D, &H60, &H0, &HA6, _
                                           &H3E, &H0, &HA7, &H54, &H0, &H19, &H31, &H0, _
                                           &HEA, &H40, &H0}
#End Region

#Region " [NCAM1_OV7725 UsrDef] "
    Private NCAM1_OV7725_UsrDef() As Byte = {&H0, &H80, &H0, &H4A, &H0, &H80, &H0, &H80, &H0, &H28}
#End Region

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it needs the controls to exist.
        myMultiLang.LoadLang(Me)
        AddHandler Me.MouseDown, AddressOf frmFwUpdate_MouseDown
    End Sub

    Private Sub frmFwUpdate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 shows or hides the EEPROM initialise button.
        If e.KeyCode = Keys.F2 Then
            btnInitEE.Visible = Not btnInitEE.Visible
        End If
    End Sub

    Private Sub frmFwUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLogoBigImage(picLogo)
        lsvInit()
    End Sub

    Private Sub frmFwUpdate_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Timers stop first, so no later tick can reopen connections after CloseAllDevice has
        ' closed them.
        tmrCheckConnect.Enabled = False
        tmrUI.Enabled = False
        CloseAllDevice()
    End Sub

    Private Sub lsvInit()
        ' Header text comes from the lblCol labels, so whatever text LoadLang gave them in the
        ' constructor shows in the headers.
        colName.HeaderText = lblCol0.Text
        colMac.HeaderText = lblCol1.Text
        colIP.HeaderText = lblCol2.Text
        colFwVer.HeaderText = lblCol3.Text
        colProgress.HeaderText = lblCol4.Text

        Dim arrNewDev() As MySocket.clsNewDevice = Nothing
        ' The shared device table is copied under its lock and the grid is filled from the copy,
        ' so the lock is held only for the copy.
        SyncLock MySocket.dicCurDevice
            If MySocket.dicCurDevice.Count > 0 Then
                ReDim arrNewDev(MySocket.dicCurDevice.Count - 1)
                MySocket.dicCurDevice.Values.CopyTo(arrNewDev, 0)
            End If
        End SyncLock
        If Not IsNothing(arrNewDev) AndAlso arrNewDev.Length > 0 Then

            Dim camName As String
            Dim iRow As Integer
            Dim newItem As stCamInfo
            For Each itemDev As MySocket.clsNewDevice In arrNewDev
                With itemDev
                    ' A blank first name falls back to TypeID. IIf evaluates both arguments, so
                    ' devName(0) is read even when it is not used.
                    camName = IIf(.devName(0) <> "", .devName(0), .TypeID)
                    iRow = dgvCamList.Rows.Add
                    dgvCamList.Rows(iRow).Cells(enumCoh.DevName).Value = camName
                    dgvCamList.Rows(iRow).Cells(enumCoh.Mac).Value = .Mac
                    dgvCamList.Rows(iRow).Cells(enumCoh.IP).Value = .IP
                    dgvCamList.Rows(iRow).Cells(enumCoh.FwVer).Value = .FwVer
                    dgvCamList.Rows(iRow).Cells(enumCoh.Pbr).Value = "0 %"

                    newItem = New stCamInfo
                    newItem.Mac = .Mac
                    newItem.TypeID = .TypeID
                    newItem.IP = .IP
                    newItem.PORT = .PORT
                    newItem.Name = camName
                    newItem.FwVer = .FwVer
                    newItem.RefRow = dgvCamList.Rows(iRow)
                    ' Dictionary.Add throws ArgumentException on a MAC already present.
                    dicCurCamInfo.Add(.Mac, newItem)
                End With
            Next
        End If
    End Sub

    Private Sub CheckAllConnect()
        ' Handlers are attached before the entry is added and before Connect, so no event raised
        ' while connecting is missed. Connect runs after the lock is released, so a device thread
        ' calling DelEvnHandler is not kept waiting on dicCamInfo for the length of a connect.
        For Each camItem As stCamInfo In dicCurCamInfo.Values
            With camItem
                Dim newCam As ClassWebCamPlug = Nothing
                SyncLock dicCamInfo
                    If Not (dicCamInfo.ContainsKey(.Mac)) Then
                        newCam = New ClassWebCamPlug
                        newCam.MacAddress = .Mac
                        AddEvnHandler(newCam)
                        dicCamInfo.Add(.Mac, newCam)
                    End If
                End SyncLock

                If Not IsNothing(newCam) Then
                    newCam.Connect(.IP, .PORT, ClassWebCamPlug.enumVideoSelect.Disable_Video_Stream)
                End If
            End With
        Next
    End Sub

    Private Sub CloseAllDevice()
        ' The dictionary is copied because DelEvnHandler removes from it, which would break a
        ' direct enumeration.
        Dim arrCam() As ClassWebCamPlug = Nothing
        SyncLock dicCamInfo
            If dicCamInfo.Count > 0 Then
                ReDim arrCam(dicCamInfo.Count - 1)
                dicCamInfo.Values.CopyTo(arrCam, 0)
            End If
        End SyncLock

        If Not IsNothing(arrCam) AndAlso arrCam.Length > 0 Then
            ' Handlers are removed before Dispose, so events raised while a connection shuts down
            ' no longer reach this form, and Dev_SOCK_CLOSE does not dispose it a second time.
            For Each itemDev As ClassWebCamPlug In arrCam
                DelEvnHandler(itemDev)
                itemDev.Dispose()
            Next
        End If
        dicCamInfo.Clear()
    End Sub

    ''' <summary>
    ''' Attaches the same six events that DelEvnHandler detaches; an event added here must also be
    ''' removed there.
    ''' </summary>
    Private Sub AddEvnHandler(ByVal newDev As ClassWebCamPlug)
        AddHandler newDev.LOGIN_STATE, AddressOf Dev_LOGIN_STATE
        AddHandler newDev.CameraNameAck, AddressOf Dev_CameraNameAck
        AddHandler newDev.SOCK_CONNECT, AddressOf Dev_SOCK_CONNECT
        AddHandler newDev.SOCK_CLOSE, AddressOf Dev_SOCK_CLOSE
        AddHandler newDev.EvnFwUpdateFLAG, AddressOf Dev_EvnFwUpdateFLAG
        AddHandler newDev.EvnCurFwIndex, AddressOf Dev_EvnCurFwIndex
    End Sub

    ''' <summary>
    ''' A second call for the same device does nothing, since RemoveHandler ignores a handler that
    ''' is not attached and the key check skips the Remove.
    ''' </summary>
    Private Sub DelEvnHandler(ByVal Dev As ClassWebCamPlug)
        RemoveHandler Dev.LOGIN_STATE, AddressOf Dev_LOGIN_STATE
        RemoveHandler Dev.CameraNameAck, AddressOf Dev_CameraNameAck
        RemoveHandler Dev.SOCK_CONNECT, AddressOf Dev_SOCK_CONNECT
        RemoveHandler Dev.SOCK_CLOSE, AddressOf Dev_SOCK_CLOSE
        RemoveHandler Dev.EvnFwUpdateFLAG, AddressOf Dev_EvnFwUpdateFLAG
        RemoveHandler Dev.EvnCurFwIndex, AddressOf Dev_EvnCurFwIndex

        SyncLock dicCamInfo
            If dicCamInfo.ContainsKey(Dev.MacAddress) Then
                dicCamInfo.Remove(Dev.MacAddress)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Not marshalled to the UI thread. It only touches dicCamInfo, under its lock. A failed login
    ''' drops the entry and closes its connection, so a later tick retries with a new one.
    ''' </summary>
    Private Sub Dev_LOGIN_STATE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean)
        If Not LoginOk Then
            DelEvnHandler(sender)
            sender.Dispose()
        End If
    End Sub

    Private Sub Dev_CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
        Try
            ' Invoke blocks the device thread until the UI thread has run the handler with the
            ' same arguments.
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_CameraNameAck(AddressOf Dev_CameraNameAck), New Object() {sender, CameraName, chNo})
            Else
                If dicCurCamInfo.ContainsKey(sender.MacAddress) Then
                    Dim sFwVer As String = sender.GetFwVer
                    Dim row As DataGridViewRow = dicCurCamInfo.Item(sender.MacAddress).RefRow

                    ' Values are compared before writing, so an unchanged name or version does not
                    ' rewrite the cell.
                    If row.Cells(enumCoh.DevName).Value <> CameraName Then
                        row.Cells(enumCoh.DevName).Value = CameraName
                    End If
                    If row.Cells(enumCoh.FwVer).Value <> sFwVer Then
                        row.Cells(enumCoh.FwVer).Value = sFwVer
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new connection turns its row yellow, resets progress to "0 %", and starts a local login
    ''' with the default credentials and audio and video disabled; the outcome arrives through
    ''' LOGIN_STATE. The login is sent even for a MAC with no row.
    ''' </summary>
    Private Sub Dev_SOCK_CONNECT(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_SOCK_CONNECT(AddressOf Dev_SOCK_CONNECT), New Object() {sender, MacAddr})
            Else
                If dicCurCamInfo.ContainsKey(MacAddr) Then
                    Dim row As DataGridViewRow = dicCurCamInfo.Item(MacAddr).RefRow

                    If row.Cells(enumCoh.Pbr).Value <> "0 %" Then
                        row.Cells(enumCoh.Pbr).Value = "0 %"
                    End If

                    ' All six cells change colour together, so the checkbox cell's colour stands
                    ' for the whole row.
                    If row.Cells(enumCoh.IsCheck).Style.BackColor <> Color.Yellow Then
                        row.Cells(enumCoh.IsCheck).Style.BackColor = Color.Yellow
                        row.Cells(enumCoh.DevName).Style.BackColor = Color.Yellow
                        row.Cells(enumCoh.Mac).Style.BackColor = Color.Yellow
                        row.Cells(enumCoh.IP).Style.BackColor = Color.Yellow
                        row.Cells(enumCoh.FwVer).Style.BackColor = Color.Yellow
                        row.Cells(enumCoh.Pbr).Style.BackColor = Color.Yellow
                        ' Mono repaints a cell for a new value but not for a new style.
                        dgvCamList.InvalidateRow(row.Index)
                    End If
                End If

                sender.LoginDevice(ClassWebCamPlug.DefaultUid, ClassWebCamPlug.DefaultPwd, ClassWebCamPlug.enumIsRemote.Local, ClassWebCamPlug.enum_LoginAudioVideo.DisableAudioVideo)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Dev_SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_SOCK_CLOSE(AddressOf Dev_SOCK_CLOSE), New Object() {sender, MacAddr})
            Else
                ' Dropping the connection first removes its dicCamInfo entry, so the next
                ' CheckAllConnect tick reconnects this MAC.
                DelEvnHandler(sender)
                sender.Dispose()

                If dicCurCamInfo.ContainsKey(sender.MacAddress) Then
                    Dim row As DataGridViewRow = dicCurCamInfo.Item(sender.MacAddress).RefRow
                    ' A row showing the success text lblMsg3 when its connection closes is
                    ' switched to lblMsg4; any other status text stays.
                    If row.Cells(enumCoh.Pbr).Value = lblMsg3.Text Then
                        row.Cells(enumCoh.Pbr).Value = lblMsg4.Text
                    End If
                    ' White marks the row as not connected, matching the yellow set in
                    ' Dev_SOCK_CONNECT.
                    If row.Cells(enumCoh.IsCheck).Style.BackColor <> Color.White Then
                        row.Cells(enumCoh.IsCheck).Style.BackColor = Color.White
                        row.Cells(enumCoh.DevName).Style.BackColor = Color.White
                        row.Cells(enumCoh.Mac).Style.BackColor = Color.White
                        row.Cells(enumCoh.IP).Style.BackColor = Color.White
                        row.Cells(enumCoh.FwVer).Style.BackColor = Color.White
                        row.Cells(enumCoh.Pbr).Style.BackColor = Color.White
                        ' Mono repaints a cell for a new value but not for a new style.
                        dgvCamList.InvalidateRow(row.Index)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Dev_EvnFwUpdateFLAG(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal UpdateFLAG As ClassWebCamPlug.enumSsuFlag)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_EvnFwUpdateFLAG(AddressOf Dev_EvnFwUpdateFLAG), New Object() {sender, Mac, UpdateFLAG})
            Else
                If dicCurCamInfo.ContainsKey(sender.MacAddress) Then
                    Dim row As DataGridViewRow = dicCurCamInfo.Item(sender.MacAddress).RefRow
                    Dim FlagStr As String = ""
                    ' Four update flags map to status labels. Any other flag leaves FlagStr empty,
                    ' which blanks the progress cell.
                    Select Case UpdateFLAG
                        Case ClassWebCamPlug.enumSsuFlag.SsuFlagFAIL
                            FlagStr = lblMsg0.Text
                        Case ClassWebCamPlug.enumSsuFlag.SsuFlagFWERR
                            FlagStr = lblMsg1.Text
                        Case ClassWebCamPlug.enumSsuFlag.SsuFlagIDLE
                            FlagStr = lblMsg2.Text
                        Case ClassWebCamPlug.enumSsuFlag.SsuFlagOK
                            FlagStr = lblMsg3.Text
                    End Select
                    If row.Cells(enumCoh.Pbr).Value <> FlagStr Then
                        row.Cells(enumCoh.Pbr).Value = FlagStr
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Dev_EvnCurFwIndex(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal CurFwIndex As Integer)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New ivk_Dev_EvnCurFwIndex(AddressOf Dev_EvnCurFwIndex), New Object() {sender, Mac, CurFwIndex})
            Else
                If dicCurCamInfo.ContainsKey(sender.MacAddress) Then
                    Dim row As DataGridViewRow = dicCurCamInfo.Item(sender.MacAddress).RefRow
                    ' The / operator divides as Double, and CInt rounds half to even: 61 of 200
                    ' gives 30.5, shown as "30 %"; 37 of 120 gives 30.83, shown as "31 %". A count
                    ' of zero makes CInt throw, and the Catch leaves the cell as it was.
                    Dim percent As Integer = CInt(CurFwIndex / CurFw.lstFwVer.Count * 100)
                    Dim FlagStr As String = percent.ToString() + " %"
                    If row.Cells(enumCoh.Pbr).Value <> FlagStr Then
                        row.Cells(enumCoh.Pbr).Value = FlagStr
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.Click
        Me.Close()
    End Sub

    Private Sub picExit_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Pressed, hover and normal images are swapped on the exit button across these four
            ' handlers.
            picExit.Image = My.Resources.setup_5_3
        End If
    End Sub

    Private Sub picExit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.MouseEnter
        picExit.Image = My.Resources.setup_5_2
    End Sub

    Private Sub picExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picExit.MouseLeave
        picExit.Image = My.Resources.setup_5_1
    End Sub

    Private Sub picExit_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExit.MouseUp
        picExit.Image = My.Resources.setup_5_1
    End Sub

    Private Sub frmFwUpdate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The cursor's screen point minus OffsetPoint becomes the new window position. For a
            ' window at Left 100 with no border, a press at e.X 20 stores 20, and dragging the
            ' cursor to screen X 300 moves Left to 280. The Y offset also subtracts the border
            ' height.
            Dim pt As Point = sender.PointToScreen(New Point(e.X, e.Y))
            pt.Offset(OffsetPoint.X * -1, (OffsetPoint.Y + SystemInformation.BorderSize.Height) * -1)
            Me.Location = pt
        End If
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.FileName = ""

        ' The path is cleared before the dialog opens, so cancelling leaves it empty and
        ' btnUpdate_Click then does nothing.
        Me.txtFwPath.Text = ""

        dlgOpen.Filter = "Firmware image (*.img)|*.img|All files (*.*)|*.*"
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtFwPath.Text = dlgOpen.FileName
        End If

    End Sub

    ''' <summary>
    ''' Does nothing when no path is set or no row is checked. Progress and result then come back
    ''' per device through EvnCurFwIndex and EvnFwUpdateFLAG.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtFwPath.Text = "" Then
        Else
            Dim lstCheckedMac As List(Of DataGridViewRow) = GetCheckedMacList()
            If lstCheckedMac.Count > 0 Then
                ' The packs are built once, before the loop, so every checked device gets the same
                ' image. A failed build stops the whole update.
                If CurFw.MakeFwPacks(txtFwPath.Text) = False Then Exit Sub

                For iCh As Integer = 0 To lstCheckedMac.Count - 1
                    Dim newCam As ClassWebCamPlug = Nothing
                    SyncLock dicCamInfo
                        If dicCamInfo.ContainsKey(lstCheckedMac(iCh).Cells(enumCoh.Mac).Value) Then
                            newCam = dicCamInfo(lstCheckedMac(iCh).Cells(enumCoh.Mac).Value)
                        End If
                    End SyncLock

                    ' Rows without a connection, or whose login has not succeeded, are skipped,
                    ' and nothing in the grid marks them.
                    If Not IsNothing(newCam) AndAlso newCam.LoginOK Then
                        newCam.FwUpdate()
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns rows, not MAC strings. A checkbox cell that was never clicked holds Nothing, which
    ''' compares as False, so its row is left out.
    ''' </summary>
    Private Function GetCheckedMacList() As List(Of DataGridViewRow)
        Dim lstRow As New List(Of DataGridViewRow)
        For Each itemRow As DataGridViewRow In dgvCamList.Rows
            If itemRow.Cells(enumCoh.IsCheck).Value = True Then
                lstRow.Add(itemRow)
            End If
        Next
        Return lstRow
    End Function

    Private Sub btnInitEE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitEE.Click
        Dim msg As String = "Only support the following platforms ! " + vbCrLf + vbCrLf
        msg += "1. NCAM1 1.3M :   4.3.0.63t34_r4984_?????_16mf_128mz" + vbCrLf
        msg += "2. NCAM1 TW9910 : 4.6.1.63t34_r4984_?????_16mf_128m" + vbCrLf
        msg += "3. NCAM8 OV7725 : 4.5.8.64t34_r4984_?????_16mf_128m" + vbCrLf

        ' Asks for confirmation first. Then, for each checked row that has a connection, the first
        ' 18 characters of its firmware version pick one of three table pairs.
        If MsgBox(msg, MsgBoxStyle.YesNo, "EEProm Initialize") = MsgBoxResult.Yes Then
            Dim lstCheckedMac As List(Of DataGridViewRow) = GetCheckedMacList()
            If lstCheckedMac.Count > 0 Then
                Dim ok As Integer = 0

                For iCh As Integer = 0 To lstCheckedMac.Count - 1
                    SyncLock dicCamInfo
                        If dicCamInfo.ContainsKey(lstCheckedMac(iCh).Cells(enumCoh.Mac).Value) Then
                            Dim item As ClassWebCamPlug = dicCamInfo(lstCheckedMac(iCh).Cells(enumCoh.Mac).Value)
                            ' Versions shorter than 18 characters, or matching none of the
                            ' prefixes, are skipped without changing the row or the count.
                            If item.GetFwVer <> "" AndAlso item.GetFwVer.Length >= 18 Then
                                Dim tmp As String = item.GetFwVer.Substring(0, 18)
                                Select Case tmp
                                    Case "4.3.0.63t34_r4984_"
                                        ' EEPromInit is written before EEPromUserDefConfig. "Init
                                        ' OK" and the count follow the two SetEE calls returning,
                                        ' and no device reply is read here.
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromInit, NCAM1_13M_Init)
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromUserDefConfig, NCAM1_13M_UsrDef)
                                        lstCheckedMac(iCh).Cells(enumCoh.Pbr).Value = "Init OK"
                                        ok = ok + 1

                                    Case "4.6.1.63t34_r4984_"
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromInit, NCAM1_TW9910_Init)
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromUserDefConfig, NCAM1_TW9910_UsrDef)
                                        lstCheckedMac(iCh).Cells(enumCoh.Pbr).Value = "Init OK"
                                        ok = ok + 1

                                    Case "4.5.8.64t34_r4984_"
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromInit, NCAM1_OV7725_Init)
                                        item.SetEE(ClassWebCamPlug.enumEEProm.EEPromUserDefConfig, NCAM1_OV7725_UsrDef)
                                        lstCheckedMac(iCh).Cells(enumCoh.Pbr).Value = "Init OK"
                                        ok = ok + 1
                                End Select
                            End If
                        End If
                    End SyncLock
                Next
                ' The total counts only rows whose prefix matched, so two checked rows with one
                ' unknown version report 1.
                MsgBox("Total " + ok.ToString() + " device(s) updated successfully ", MsgBoxStyle.OkOnly, "EEProm Initialize")
            Else
                MsgBox("Please selece device", MsgBoxStyle.OkOnly, "EEProm Initialize")
            End If
        End If

    End Sub

    Private Sub frmFwUpdate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The timers start only once the form is shown, after Load has filled dicCurCamInfo, so
        ' the first CheckAllConnect already sees every row.
        tmrCheckConnect.Enabled = True
        tmrUI.Enabled = True
    End Sub

    Private Sub tmrUI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUI.Tick
    End Sub

    Private Sub tmrCheckConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckConnect.Tick
        ' Each tick reconnects any listed MAC whose connection was dropped by a close or a failed
        ' login.
        CheckAllConnect()
    End Sub

    Private Sub dgvCamList_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvCamList.CellMouseUp

        If Not (IsNothing(dgvCamList.CurrentCell)) AndAlso dgvCamList.CurrentCell.ColumnIndex = enumCoh.IsCheck Then
            ' The edit is committed at once so CurrentCell.Value holds the new check state. That
            ' state is then copied to every other selected row, so one click checks or clears a
            ' whole selection.
            dgvCamList.CommitEdit(DataGridViewDataErrorContexts.Commit)

            If dgvCamList.SelectedRows.Count > 0 Then
                For Each itemRow As DataGridViewRow In dgvCamList.SelectedRows
                    If Not itemRow.Cells(enumCoh.IsCheck).Equals(dgvCamList.CurrentCell) Then
                        itemRow.Cells(enumCoh.IsCheck).Value = dgvCamList.CurrentCell.Value
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub dgvCamList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvCamList.ColumnHeaderMouseClick
        ' Any column except the checkbox column sorts the grid through RowComparer with that
        ' column's index.
        If e.ColumnIndex <> enumCoh.IsCheck Then dgvCamList.Sort(New RowComparer(e.ColumnIndex))
    End Sub

    ''' <summary>
    ''' These signatures match the handlers they wrap, so Invoke can call each handler again on the
    ''' UI thread with the original arguments.
    ''' </summary>
    Private Delegate Sub ivk_Dev_CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte)
    Private Delegate Sub ivk_Dev_SOCK_CONNECT(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Private Delegate Sub ivk_Dev_SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String)
    Private Delegate Sub ivk_Dev_EvnFwUpdateFLAG(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal UpdateFLAG As ClassWebCamPlug.enumSsuFlag)
    Private Delegate Sub ivk_Dev_EvnCurFwIndex(ByVal sender As ClassWebCamPlug, ByVal Mac As String, ByVal CurFwIndex As Integer)

    Private Sub frmFwUpdate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A client point shifted by the window position and converted to screen coordinates gives
        ' the cursor's distance from the window's top-left corner, including the border.
        Me.OffsetPoint = sender.PointToScreen(New Point(e.X - Me.Left, e.Y - Me.Top))
    End Sub

End Class
