''' <summary>
''' Keeps one clsSetName per MAC address, connects them as a batch, and when each one finishes,
''' applies the IP and mask settings from its list row and advances a progress bar. AddSetName fills
''' the dictionary, and START connects every entry that has no connection yet. Each entry's
''' _EvnRemoveMAC leads to RemoveSetName, which disposes and drops the entry, then calls UDPSetIP
''' and UPDATE_PBR. _syncSetName guards the dictionary because those events can arrive on other
''' threads. START and DisConnectAllSetName work on a snapshot outside the lock.
''' </summary>
Public Class clsSetNameMgr
    Implements IDisposable

    Public RefForm As Form = Nothing
    Private _syncSetName As New Object
    Private _dicSetName As New Dictionary(Of String, clsSetName)
    ''' <summary>
    ''' Optional; each removed entry moves it one step, and UPDATE_PBR clears this field once
    ''' Maximum is reached, so later removals no longer touch it.
    ''' </summary>
    Public pbr As ProgressBar = Nothing

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                DisConnectAllSetName()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Public Sub AddSetName(MacAddr As String, TypeID As MySocket.enumTypeID, IP As String, PORT As Integer, ChCount As Integer, defCamName As String, Item As ListViewItem, SetIpLock As Boolean, ReflvwDevices As ListView)
        SyncLock _syncSetName
            ' A MAC that is already present is ignored, so the first set of parameters given for
            ' it wins.
            If _dicSetName.ContainsKey(MacAddr) = False Then
                Dim tmp As New clsSetName
                ' The handler is attached before the entry is stored, and connecting happens only
                ' later in START, so no completion event is missed.
                AddHandler tmp._EvnRemoveMAC, AddressOf _SetName__EvnRemoveMAC
                With tmp
                    .Mac = MacAddr
                    .TypeID = TypeID
                    .IP = IP
                    .PORT = PORT
                    .ChCount = ChCount
                    .ReflvwDevices = ReflvwDevices
                    .defCamName = defCamName
                    .Item = Item
                    .SetIpLock = SetIpLock
                End With
                _dicSetName.Add(MacAddr, tmp)
            End If
        End SyncLock

    End Sub
    Private Delegate Sub ivk_UPDATE_PBR()
    Private Sub UPDATE_PBR()
        If pbr.InvokeRequired = True Then
            ' The caller holds _syncSetName, which the UI thread may be waiting for, so this only
            ' queues the update and returns.
            pbr.BeginInvoke(New ivk_UPDATE_PBR(AddressOf UPDATE_PBR))
            Exit Sub
        End If
        Dim val As Integer = pbr.Value + 1
        ' Example: Maximum 3 and Value 2 give val 3, which is not below Maximum, so the bar is
        ' filled, the completion message is shown and the bar is hidden.
        If val < pbr.Maximum Then
            pbr.Value = val
            pbr.Refresh()
        Else
            pbr.Value = pbr.Maximum
            MessageBox.Show(RefForm, "Update Complete.")
            pbr.Visible = False
            pbr = Nothing
        End If
    End Sub
    Private Delegate Sub ivk_UDPSetIP(ReflvwDevices As ListView, Item As ListViewItem, SetIpLock As Boolean)
    Private Sub UDPSetIP(ReflvwDevices As ListView, Item As ListViewItem, SetIpLock As Boolean)
        If ReflvwDevices.InvokeRequired = True Then
            ' Queued, not waited for, as in UPDATE_PBR.
            ReflvwDevices.BeginInvoke(New ivk_UDPSetIP(AddressOf UDPSetIP), ReflvwDevices, Item, SetIpLock)
            Exit Sub
        End If

        With Item
            ' Uses list-row columns 1 to 5 and 8; the CType conversions of columns 2 and 5 throw
            ' if that text is not numeric.
            frmMain.IBroadcast.LockDevice(.SubItems(1).Text.Trim, MySocket.enumLockFunc.转发器上的所有模块安装的子网掩码为255_255_255_0)
            System.Threading.Thread.Sleep(100)
            frmMain.IBroadcast.FnSubMask(.SubItems(1).Text.Trim, .SubItems(8).Text, MySocket.EnumFuncCode.Set)
            ' With SetIpLock, the lock call receives column 5 and SetDevice gets 0 in that
            ' position instead.
            If SetIpLock = True Then
                frmMain.IBroadcast.LockDevice(.SubItems(1).Text.Trim, .SubItems(3).Text.Trim, CType(.SubItems(2).Text, Integer), CType(.SubItems(5).Text, Integer), .SubItems(4).Text.Trim, MySocket.enumLockFunc.设置网络模块的IP地址)
                frmMain.IBroadcast.SetDevice(.SubItems(1).Text.Trim, .SubItems(3).Text.Trim, CType(.SubItems(2).Text, Integer), 0, .SubItems(4).Text.Trim)
            Else
                frmMain.IBroadcast.SetDevice(.SubItems(1).Text.Trim, .SubItems(3).Text.Trim, CType(.SubItems(2).Text, Integer), CType(.SubItems(5).Text, Integer), .SubItems(4).Text.Trim)
            End If
            frmMain.SetDrvColor(.SubItems(1).Text.Trim)
        End With

    End Sub
    Private Sub RemoveSetName(MacAddr As String, ReflvwDevices As ListView, Item As ListViewItem, SetIpLock As Boolean)
        SyncLock _syncSetName
            ' Because of this check, repeated events for one MAC (for example an ack followed by a
            ' socket close) do nothing after the first.
            If _dicSetName.ContainsKey(MacAddr) = True Then
                Dim tmp As clsSetName = _dicSetName(MacAddr)
                With tmp
                    ' The handler is detached before Dispose, so this entry can no longer reach
                    ' RemoveSetName while its txCam is released.
                    RemoveHandler ._EvnRemoveMAC, AddressOf _SetName__EvnRemoveMAC
                    .Dispose()
                End With
                _dicSetName.Remove(MacAddr)
                ' Row settings are applied only when both the list view and the item were
                ' supplied.
                If IsNothing(ReflvwDevices) = False AndAlso IsNothing(Item) = False Then
                    UDPSetIP(ReflvwDevices, Item, SetIpLock)
                End If
                If Not IsNothing(pbr) Then
                    UPDATE_PBR()
                End If

            End If
        End SyncLock
    End Sub

    Private Sub _SetName__EvnRemoveMAC(MacAddr As String, ReflvwDevices As ListView, Item As ListViewItem, SetIpLock As Boolean)
        RemoveSetName(MacAddr, ReflvwDevices, Item, SetIpLock)
    End Sub
    Public Sub START()

        Dim tmparr() As clsSetName = Nothing
        ' Copying the values under the lock means the lock is not held while the devices connect.
        SyncLock _syncSetName
            If _dicSetName.Count > 0 Then
                ReDim tmparr(_dicSetName.Count - 1)
                _dicSetName.Values.CopyTo(tmparr, 0)
            End If
        End SyncLock

        If IsNothing(tmparr) = False AndAlso tmparr.Length > 0 Then
            Dim tmpitem As clsSetName
            For Each tmpitem In tmparr
                With tmpitem
                    ' Entries that already have a txCam are skipped, so calling START again
                    ' connects only newly added ones.
                    If IsNothing(.txCam) Then
                        .txCam = New ClassWebCamPlug
                        ' CameraNameAck compares against ChMAX to find the last channel.
                        .txCam.ChMAX = .ChCount
                        .txCam.MacAddress = .Mac
                        .txCam.Connect(.IP, .PORT, ClassWebCamPlug.enumVideoSelect.Disable_Video_Stream)
                    End If

                End With
            Next
        End If

    End Sub

    Private Sub DisConnectAllSetName()

        Dim tmparr() As clsSetName = Nothing
        SyncLock _syncSetName
            If _dicSetName.Count > 0 Then
                ReDim tmparr(_dicSetName.Count - 1)
                _dicSetName.Values.CopyTo(tmparr, 0)
            End If
        End SyncLock

        If IsNothing(tmparr) = False AndAlso tmparr.Length > 0 Then
            For I As Integer = 0 To tmparr.Length - 1
                ' Runs outside the lock on the snapshot; unlike RemoveSetName, this does not
                ' detach handlers, apply row settings or advance the bar.
                tmparr(I).Dispose()
            Next
        End If
        SyncLock _syncSetName
            _dicSetName.Clear()
        End SyncLock

    End Sub
End Class
