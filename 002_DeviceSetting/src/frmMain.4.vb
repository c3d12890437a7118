Imports MySocket
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Delegate Sub OnCompleteReceivedCallback()
#Region "  Windows  "
#Region "  Device list  "
#End Region
#End Region
#Region " System variables "
    ''' <summary>
    ''' Member values match the device list's column positions: Type (0) is the row text, and each
    ''' later member is the SubItems index of its column.
    ''' </summary>
    Enum enumCoh
        Type = 0
        IP
        Port
        Mac
        StaticIP
        DefGeteWay
        DhcpTimeOut
        DNS
        WanDoman
        WanPort
        SubMask
        DevName
        MappingNo
        FwVer
    End Enum
    ''' <summary>
    ''' Member values match the multicast list's column positions, with Mac as the row text.
    ''' </summary>
    Enum enumMtcst
        Mac = 0
        UniPort
        Enable
        JoinIP
        VdoPort
        SapName
        FPS
    End Enum
#End Region

#Region " User procedure "
    ''' <summary>
    ''' A new device adds a full row and is counted once. A known device only refreshes the columns
    ''' that can change between replies.
    ''' </summary>
    Private Sub UpdateFindDev(ByRef dev As clsNewDevice)
        If dev.UpdateIsNew Then
            With dev
                Dim Type As String = dev.TypeID.ToString.Trim
                ' Gives "number:name", e.g. "3:Cam". If the enum has no name for the value,
                ' ToString gives digits, so only "3:" remains.
                Dim typeNum As String = CInt(dev.TypeID).ToString.Trim & ":"
                If Not IsNumeric(Type) Then typeNum &= Type
                With lvwDevices.Items.Add(typeNum)
                    ' The MAC is the row key that every Update method looks up with ContainsKey.
                    .Name = dev.Mac
                    .StateImageIndex = 0
                    .SubItems.Add(dev.IP)
                    .SubItems.Add(dev.PORT)
                    .SubItems.Add(dev.Mac)
                    .SubItems.Add(dev.StaticIP)
                    .SubItems.Add(dev.StaticGateway)
                    .SubItems.Add(dev.DhcpTimeOut)
                    .SubItems.Add(IIf(dev.DnsReg, "YES", "NO"))
                    .SubItems.Add(dev.Mac & ".ddns.example")
                    .SubItems.Add(34000 + Split(dev.IP, ".")(3))
                    ' This mask stays until UpdateSubMask writes the device's own value.
                    .SubItems.Add("255.255.255.0")
                    .SubItems.Add(dev.devName(0))
                    .SubItems.Add(dev.MappinNo(0))
                    .SubItems.Add(dev.FwVer)
                    .SubItems.Add(dev.ResponseCount)
                    .SubItems.Add(dev.Baudrate)
                    AddDeviceCount(dev.TypeID)
                End With
            End With
        Else
            ' Replies for a MAC with no row yet are ignored.
            If lvwDevices.Items.ContainsKey(dev.Mac) Then
                Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
                Dim FgChanged As Boolean = False

                If ComLvwItem.SubItems(1).Text <> dev.IP Then
                    ComLvwItem.SubItems(1).Text = dev.IP
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(2).Text <> dev.PORT Then
                    ComLvwItem.SubItems(2).Text = dev.PORT
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(4).Text <> dev.StaticIP Then
                    ComLvwItem.SubItems(4).Text = dev.StaticIP
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(5).Text <> dev.StaticGateway Then
                    ComLvwItem.SubItems(5).Text = dev.StaticGateway
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(6).Text <> dev.DhcpTimeOut Then
                    ComLvwItem.SubItems(6).Text = dev.DhcpTimeOut
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(7).Text <> IIf(dev.DnsReg, "YES", "NO") Then
                    ComLvwItem.SubItems(7).Text = IIf(dev.DnsReg, "YES", "NO")
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(9).Text <> 34000 + Split(dev.IP, ".")(3) Then
                    ComLvwItem.SubItems(9).Text = 34000 + Split(dev.IP, ".")(3)
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(CLM_HD_NUM).Text <> dev.ResponseCount.ToString Then
                    ' A zero count is treated as False, so it never overwrites the shown count.
                    If dev.ResponseCount Then
                        ComLvwItem.SubItems(CLM_HD_NUM).Text = dev.ResponseCount.ToString
                        FgChanged = True
                    End If
                End If
                ' Any changed field turns the row text black. Unchanged rows keep their current
                ' colour.
                If FgChanged Then
                    If ComLvwItem.ForeColor <> Color.Black Then ComLvwItem.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub
    Private Sub UpdateLockState(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            ' State image 1 marks a locked device and 0 an unlocked one.
            If dev.IsLock Then
                If ComLvwItem.StateImageIndex <> 1 Then ComLvwItem.StateImageIndex = 1
            Else
                If ComLvwItem.StateImageIndex <> 0 Then ComLvwItem.StateImageIndex = 0
            End If
        End If
    End Sub
    Private Sub UpdateSubMask(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            ' ReloadSec is 10, which is the SubMask column, so changing ReloadSec moves this
            ' write.
            If ComLvwItem.SubItems(ReloadSec).Text <> dev.SubMask Then ComLvwItem.SubItems(ReloadSec).Text = dev.SubMask
        End If
    End Sub
    Private Sub UpdateBaudrate(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            If ComLvwItem.SubItems(15).Text <> dev.Baudrate.ToString Then ComLvwItem.SubItems(15).Text = dev.Baudrate.ToString
        End If
    End Sub
    Private Sub UpdateNameInfo(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            If ComLvwItem.SubItems(11).Text <> dev.devName(0) Then ComLvwItem.SubItems(11).Text = dev.devName(0)
            If ComLvwItem.SubItems(12).Text <> dev.MappinNo(0) Then ComLvwItem.SubItems(12).Text = dev.MappinNo(0)
            If ComLvwItem.SubItems(13).Text <> dev.FwVer Then ComLvwItem.SubItems(13).Text = dev.FwVer
        End If
    End Sub
    Private Sub UpdateMtcstSet(ByRef dev As clsNewDevice)
        Dim Enable As String
        ' Unlike the device list, a missing multicast row is created here.
        If lvwMtcst.Items.ContainsKey(dev.MtcstSet.Mac) Then
            With lvwMtcst.Items(dev.MtcstSet.Mac)
                If .SubItems(1).Text <> dev.MtcstSet.UnicastPort Then .SubItems(1).Text = dev.MtcstSet.UnicastPort
                Enable = IIf(dev.MtcstSet.Enable, "Yes", "No")
                If .SubItems(2).Text <> Enable Then .SubItems(2).Text = Enable
                If .SubItems(3).Text <> dev.MtcstSet.JoinIP Then .SubItems(3).Text = dev.MtcstSet.JoinIP
                If .SubItems(4).Text <> dev.MtcstSet.VideoPort Then .SubItems(4).Text = dev.MtcstSet.VideoPort
                If .SubItems(5).Text <> dev.MtcstSet.SapName Then .SubItems(5).Text = dev.MtcstSet.SapName
                If .SubItems(6).Text <> dev.MtcstSet.FPS Then .SubItems(6).Text = dev.MtcstSet.FPS
            End With
        Else
            With lvwMtcst.Items.Add(dev.MtcstSet.Mac)
                .Name = dev.MtcstSet.Mac
                .SubItems.Add(dev.MtcstSet.UnicastPort)
                Enable = IIf(dev.MtcstSet.Enable, "Yes", "No")
                .SubItems.Add(Enable)
                .SubItems.Add(dev.MtcstSet.JoinIP)
                .SubItems.Add(dev.MtcstSet.VideoPort)
                .SubItems.Add(dev.MtcstSet.SapName)
                .SubItems.Add(dev.MtcstSet.FPS)
            End With
        End If
    End Sub
    Private Sub UpdateTcpCount(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim Type As String = dev.TypeID.ToString.Trim
            Dim typeNum As String = CInt(dev.TypeID).ToString.Trim & ":"
            If Not IsNumeric(Type) Then typeNum &= Type
            ' Rebuilds the whole type text each time so counts are never appended twice, e.g.
            ' "3:Cam (2,1)".
            typeNum &= " (" & dev.TcpCount & "," & dev.TcpImageCount & ")"
            lvwDevices.Items(dev.Mac).SubItems(0).Text = typeNum
        End If
    End Sub

#End Region

End Class
