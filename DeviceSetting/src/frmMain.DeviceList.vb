' Keeps two list views in step with device records: lvwDevices holds one row per device, keyed by
' MAC address, and lvwMtcst holds one row per multicast setting, keyed by that setting's MAC.
' UpdateFindDev either adds a device row or refreshes its core network columns. The other device
' updaters each rewrite one group of cells and do nothing until that row exists, so UpdateFindDev
' must run first for a device. UpdateMtcstSet adds its own row when none exists. Every updater
' writes a cell only when its text differs.
Imports MySocket
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Delegate Sub OnCompleteReceivedCallback()
#Region " System variables "
    ''' <summary>
    ''' Values are subitem indexes in an lvwDevices row, where Type = 0 is the item's own text. The
    ''' order must match the SubItems.Add sequence in UpdateFindDev, or the refresh code will write
    ''' to the wrong columns.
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
    ''' Subitem indexes for an lvwMtcst row, where Mac = 0 is the item text; the order matches the
    ''' adds in UpdateMtcstSet.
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
    ''' UpdateIsNew chooses between adding a full row and refreshing an existing one. The refresh
    ''' branch touches only the IP, port, gateway, DHCP, DNS, WAN port and count cells; the other
    ''' updaters below keep the rest.
    ''' </summary>
    Private Sub UpdateFindDev(ByRef dev As clsNewDevice)
        If dev.UpdateIsNew Then
            With dev
                Dim Type As String = dev.TypeID.ToString.Trim
                ' When the type name is digits only, the label is just the number and a colon,
                ' such as "7:"; otherwise the name is appended, such as "5:Name".
                Dim typeNum As String = CInt(dev.TypeID).ToString.Trim & ":"
                If Not IsNumeric(Type) Then typeNum &= Type
                With lvwDevices.Items.Add(typeNum)
                    ' The MAC becomes the item key used by every ContainsKey lookup in this class;
                    ' state image 0 is the unlocked image, matching UpdateLockState.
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
                    ' The mask starts fixed until UpdateSubMask writes the device's own value.
                    .SubItems.Add("255.255.255.0")
                    .SubItems.Add(dev.devName(0))
                    .SubItems.Add(dev.MappinNo(0))
                    .SubItems.Add(dev.FwVer)
                    .SubItems.Add(dev.ResponseCount)
                    .SubItems.Add(dev.Baudrate)
                    ' The count is added only here, once per newly created row, never on refresh.
                    AddDeviceCount(dev.TypeID)
                End With
            End With
        Else
            If lvwDevices.Items.ContainsKey(dev.Mac) Then
                Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
                Dim FgChanged As Boolean = False

                If ComLvwItem.SubItems(enumCoh.IP).Text <> dev.IP Then
                    ComLvwItem.SubItems(enumCoh.IP).Text = dev.IP
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(enumCoh.Port).Text <> dev.PORT Then
                    ComLvwItem.SubItems(enumCoh.Port).Text = dev.PORT
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(enumCoh.StaticIP).Text <> dev.StaticIP Then
                    ComLvwItem.SubItems(enumCoh.StaticIP).Text = dev.StaticIP
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(enumCoh.DefGeteWay).Text <> dev.StaticGateway Then
                    ComLvwItem.SubItems(enumCoh.DefGeteWay).Text = dev.StaticGateway
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(enumCoh.DhcpTimeOut).Text <> dev.DhcpTimeOut Then
                    ComLvwItem.SubItems(enumCoh.DhcpTimeOut).Text = dev.DhcpTimeOut
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(enumCoh.DNS).Text <> IIf(dev.DnsReg, "YES", "NO") Then
                    ComLvwItem.SubItems(enumCoh.DNS).Text = IIf(dev.DnsReg, "YES", "NO")
                    FgChanged = True
                End If
                ' The port is recomputed on every refresh, so a changed IP also moves the shown
                ' WAN port.
                If ComLvwItem.SubItems(enumCoh.WanPort).Text <> 34000 + Split(dev.IP, ".")(3) Then
                    ComLvwItem.SubItems(enumCoh.WanPort).Text = 34000 + Split(dev.IP, ".")(3)
                    FgChanged = True
                End If
                If ComLvwItem.SubItems(CLM_HD_NUM).Text <> dev.ResponseCount.ToString Then
                    ' A zero count is treated as False and is never written, so the cell keeps the
                    ' last nonzero value.
                    If dev.ResponseCount Then
                        ComLvwItem.SubItems(CLM_HD_NUM).Text = dev.ResponseCount.ToString
                        FgChanged = True
                    End If
                End If
                ' Any change to a tracked field resets the row's text to black.
                If FgChanged Then
                    If ComLvwItem.ForeColor <> Color.Black Then ComLvwItem.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The state image shows the lock: 1 when locked, 0 otherwise; rows not yet listed are ignored.
    ''' </summary>
    Private Sub UpdateLockState(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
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
            If ComLvwItem.SubItems(enumCoh.SubMask).Text <> dev.SubMask Then ComLvwItem.SubItems(enumCoh.SubMask).Text = dev.SubMask
        End If
    End Sub
    Private Sub UpdateBaudrate(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            ' Index 15 is the baud rate cell, the last one UpdateFindDev adds, and it has no
            ' enumCoh member.
            If ComLvwItem.SubItems(15).Text <> dev.Baudrate.ToString Then ComLvwItem.SubItems(15).Text = dev.Baudrate.ToString
        End If
    End Sub
    Private Sub UpdateNameInfo(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim ComLvwItem As ListViewItem = lvwDevices.Items(dev.Mac)
            ' Only the first entry of the name and mapping arrays is shown.
            If ComLvwItem.SubItems(enumCoh.DevName).Text <> dev.devName(0) Then ComLvwItem.SubItems(enumCoh.DevName).Text = dev.devName(0)
            If ComLvwItem.SubItems(enumCoh.MappingNo).Text <> dev.MappinNo(0) Then ComLvwItem.SubItems(enumCoh.MappingNo).Text = dev.MappinNo(0)
            If ComLvwItem.SubItems(enumCoh.FwVer).Text <> dev.FwVer Then ComLvwItem.SubItems(enumCoh.FwVer).Text = dev.FwVer
        End If
    End Sub
    ''' <summary>
    ''' Unlike the device updaters, this method creates the lvwMtcst row when it is missing. It
    ''' shows Enable as "Yes"/"No", while the device list's DNS column uses "YES"/"NO".
    ''' </summary>
    Private Sub UpdateMtcstSet(ByRef dev As clsNewDevice)
        Dim Enable As String
        If lvwMtcst.Items.ContainsKey(dev.MtcstSet.Mac) Then
            With lvwMtcst.Items(dev.MtcstSet.Mac)
                If .SubItems(enumMtcst.UniPort).Text <> dev.MtcstSet.UnicastPort Then .SubItems(enumMtcst.UniPort).Text = dev.MtcstSet.UnicastPort
                Enable = IIf(dev.MtcstSet.Enable, "Yes", "No")
                If .SubItems(enumMtcst.Enable).Text <> Enable Then .SubItems(enumMtcst.Enable).Text = Enable
                If .SubItems(enumMtcst.JoinIP).Text <> dev.MtcstSet.JoinIP Then .SubItems(enumMtcst.JoinIP).Text = dev.MtcstSet.JoinIP
                If .SubItems(enumMtcst.VdoPort).Text <> dev.MtcstSet.VideoPort Then .SubItems(enumMtcst.VdoPort).Text = dev.MtcstSet.VideoPort
                If .SubItems(enumMtcst.SapName).Text <> dev.MtcstSet.SapName Then .SubItems(enumMtcst.SapName).Text = dev.MtcstSet.SapName
                If .SubItems(enumMtcst.FPS).Text <> dev.MtcstSet.FPS Then .SubItems(enumMtcst.FPS).Text = dev.MtcstSet.FPS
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
    ''' <summary>
    ''' This rebuilds the type label as UpdateFindDev does and appends the two TCP counts, giving
    ''' for example "5:Name (2,1)". It overwrites the whole cell each time.
    ''' </summary>
    Private Sub UpdateTcpCount(ByRef dev As clsNewDevice)
        If lvwDevices.Items.ContainsKey(dev.Mac) Then
            Dim Type As String = dev.TypeID.ToString.Trim
            Dim typeNum As String = CInt(dev.TypeID).ToString.Trim & ":"
            If Not IsNumeric(Type) Then typeNum &= Type
            typeNum &= " (" & dev.TcpCount & "," & dev.TcpImageCount & ")"
            lvwDevices.Items(dev.Mac).SubItems(enumCoh.Type).Text = typeNum
        End If
    End Sub

#End Region

End Class
