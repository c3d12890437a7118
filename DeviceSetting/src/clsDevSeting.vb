' Keeps a MAC-keyed dictionary of device settings and moves it between two list views and a
' slash-delimited .dev text file. ImportFile picks a file and fills the dictionary through
' LoadDevTxtFile. ExportFile and SaveFile rebuild the dictionary from the list views with
' MakeDicList, then write it with SaveDevTxtFile. LastDevFile is set only by a completed import,
' and SaveFile writes only to that path. In both the reading paths, the first entry for a MAC wins
' and later duplicates are dropped.
Imports MySocket
Public Class clsDevSeting
    <Serializable()> _
    Public Class stDevice
        Public Type As enumTypeID
        Public MAC As String = ""
        Public Port As Integer = 34000
        Public StaticIP As String = "192.168.2.1"
        Public Gateway As String = "192.168.2.254"
        Public DhcpTimeOut As Integer = 30
        Public SubMask As String = "255.255.255.0"
        Public devName As String = ""
        '-----------for MT240, KMSP---
        Public UniPort As UShort = 554
        Public Enable As String = "NO"
        Public JoinIP As String = "224.0.0.1"
        Public VdoPort As UShort = 2240
        Public SapName As String = "SapName"
        Public FPS As Byte = 30
        Public UID As String = "admin"
        Public PWD As String = "99999999"
    End Class
    Public dicDevList As New Dictionary(Of String, stDevice)
    Public LastDevFile As String = ""
    ''' <summary>
    ''' The first column of lvw holds "type:text", and only the number before the colon is kept.
    ''' A row that fails any conversion is skipped without notice. frmDevImport's list holds the
    ''' columns in its own order, with the account; frmMain's holds no account, so a device keeps
    ''' the one it was loaded with.
    ''' </summary>
    Private Sub MakeDicList(ByVal lvw As ListView, lvwMt As ListView)
        ' The copy is taken before Clear so that accounts read from a file can still be found by
        ' MAC after the dictionary is rebuilt.
        Dim loaded As New Dictionary(Of String, stDevice)(dicDevList)
        ' Columns of the MAC, port, IP, gateway, timeout, mask and name.
        Dim isImport As Boolean = TypeOf lvw.FindForm Is frmDevImport
        ' For example, on the import form the MAC comes from column 1 and the name from column 9.
        ' On the other form they come from columns 3 and 11.
        Dim c() As Integer = If(isImport, {1, 2, 3, 4, 5, 8, 9}, {3, 2, 4, 5, 6, 10, 11})

        dicDevList.Clear()
        For ii = 0 To lvw.Items.Count - 1
            Try
                Dim dev As New stDevice
                With dev
                    ' For a cell "3:xyz" Split gives "3" and CByte gives 3. A non-number or a
                    ' value above 255 throws, and the row is skipped.
                    .Type = CByte(Split(lvw.Items(ii).SubItems(0).Text.Trim, ":")(0))
                    .MAC = lvw.Items(ii).SubItems(c(0)).Text.Trim
                    ' Port and timeout are converted implicitly, so a non-numeric cell throws and
                    ' drops the whole row.
                    .Port = lvw.Items(ii).SubItems(c(1)).Text
                    .StaticIP = lvw.Items(ii).SubItems(c(2)).Text.Trim
                    .Gateway = lvw.Items(ii).SubItems(c(3)).Text.Trim

                    .DhcpTimeOut = lvw.Items(ii).SubItems(c(4)).Text
                    .SubMask = lvw.Items(ii).SubItems(c(5)).Text.Trim
                    .devName = lvw.Items(ii).SubItems(c(6)).Text.Trim
                    ' In a single-line If both statements after the colon are conditional. The
                    ' import columns on the next line override the account kept from the file.
                    If loaded.ContainsKey(.MAC) Then .UID = loaded(.MAC).UID : .PWD = loaded(.MAC).PWD
                    If isImport Then .UID = lvw.Items(ii).SubItems(6).Text.Trim : .PWD = lvw.Items(ii).SubItems(7).Text.Trim

                End With
                ' When a MAC appears twice, the first row is kept.
                If Not dicDevList.ContainsKey(dev.MAC) Then
                    dicDevList.Add(dev.MAC, dev)
                End If

            Catch ex As Exception

            End Try

        Next
        Dim mac As String
        ' Rows of lvwMt only add stream settings to devices already read from lvw. A MAC that
        ' isn't in the dictionary is ignored. A cell that fails its conversion leaves it and the
        ' later cells of that row at their defaults.
        For ii = 0 To lvwMt.Items.Count - 1
            ' The MAC is matched exactly, without the trimming applied to lvw's MAC column.
            mac = lvwMt.Items(ii).SubItems(0).Text
            If dicDevList.ContainsKey(mac) Then
                ' This works in place because stDevice is a reference type.
                Try
                    With dicDevList(mac)
                        .UniPort = CType(lvwMt.Items(ii).SubItems(1).Text, UInt16)
                        .Enable = lvwMt.Items(ii).SubItems(2).Text
                        .JoinIP = lvwMt.Items(ii).SubItems(3).Text
                        .VdoPort = CType(lvwMt.Items(ii).SubItems(4).Text, UInt16)
                        .SapName = lvwMt.Items(ii).SubItems(5).Text
                        ' FPS is a Byte, so a value above 255 throws here.
                        .FPS = lvwMt.Items(ii).SubItems(6).Text
                    End With
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub
    Public Sub ImportFile()
        ' The dictionary is emptied before the dialog. Cancelling leaves it empty and LastDevFile
        ' unchanged.
        dicDevList.Clear()
        Dim od As New OpenFileDialog
        od.Filter = "device files (*.dev)|*.dev"
        od.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing is loaded.
        If od.FileName <> "" Then
            LastDevFile = od.FileName
            LoadDevTxtFile(od.FileName)
        End If
    End Sub
    Public Sub ExportFile(ByVal lvw As ListView, lvwMt As ListView)
        ' Returning before MakeDicList leaves the current dictionary untouched when the list is
        ' empty.
        If lvw.Items.Count = 0 Then Return
        MakeDicList(lvw, lvwMt)
        If dicDevList.Count > 0 Then
            Dim sd As New SaveFileDialog
            sd.Filter = "device files (*.dev)|*.dev"
            If sd.ShowDialog = Windows.Forms.DialogResult.OK Then
                SaveDevTxtFile(sd.FileName)
            End If
        End If
    End Sub
    Public Sub SaveFile(ByVal lvw As ListView, lvwMt As ListView)
        If lvw.Items.Count = 0 Then Return
        MakeDicList(lvw, lvwMt)
        ' Does nothing until ImportFile has set a path.
        If dicDevList.Count > 0 AndAlso LastDevFile <> "" Then
            SaveDevTxtFile(LastDevFile)
        End If
    End Sub

    Private Sub LoadDevTxtFile(ByVal FileName As String)
        ' Each CRLF-separated line is one device. A trailing empty line gives a record with no
        ' MAC, which is dropped below.
        Dim s() As String = Split(My.Computer.FileSystem.ReadAllText(FileName), vbCrLf)
        For ii = 0 To s.Length - 1
            Dim dev As New stDevice
            ' Every field starts with "/", so the first part is empty. It has no "=" and is
            ' skipped.
            Dim dd() As String = Split(s(ii), "/")
            For jj = 0 To dd.Length - 1
                Dim d() As String = Split(dd(jj), "=")
                ' A field whose value itself holds "=" or "/" does not split into exactly two
                ' parts. It is ignored and the field keeps its default.
                If d.Length = 2 Then
                    With dev
                        Select Case d(0).ToUpper
                            Case "TYPE"
                                ' Val reads the leading number, so "3   " gives 3 and text with no
                                ' number gives 0.
                                .Type = CType(Val(d(1)), MySocket.enumTypeID)
                            Case "MAC"
                                ' Removing spaces and tabs strips the column padding written
                                ' on save. Names are only trimmed, keeping their inner spaces.
                                .MAC = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "IP"
                                .StaticIP = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "PORT"
                                ' Numeric fields are converted implicitly, and nothing here
                                ' catches a failure. A bad number ends the load with an exception,
                                ' and devices already added stay in the dictionary.
                                .Port = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "TIMEOUT"
                                .DhcpTimeOut = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "UID"
                                .UID = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "PWD"
                                .PWD = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "GATEWAY"
                                .Gateway = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "SUBMASK"
                                .SubMask = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "NAME"
                                .devName = d(1).Trim
                            Case "UNIPORT"
                                .UniPort = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "ENABLE"
                                .Enable = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "JOINIP"
                                .JoinIP = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "VDOPORT"
                                .VdoPort = Replace(Replace(d(1), " ", ""), vbTab, "")
                            Case "SAPNAME"
                                .SapName = d(1).Trim
                            Case "FPS"
                                .FPS = Replace(Replace(d(1), " ", ""), vbTab, "")
                        End Select
                    End With
                End If
            Next
            ' Lines without a MAC are dropped, and a repeated MAC keeps the first line.
            If dev.MAC <> "" AndAlso Not dicDevList.ContainsKey(dev.MAC) Then
                dicDevList.Add(dev.MAC, dev)
            End If
        Next
    End Sub
    Private Sub SaveDevTxtFile(ByVal FileName As String)
        If My.Computer.FileSystem.FileExists(FileName) Then
            Try
                ' A failed delete is ignored. WriteAllText with append False replaces the contents
                ' anyway.
                My.Computer.FileSystem.DeleteFile(FileName)
            Catch ex As Exception

            End Try
        End If
        Dim s As String = ""
        For Each dev As stDevice In dicDevList.Values
            With dev
                ' Each field is padded so the columns line up, for example "/TYPE=3" becomes ten
                ' characters. A longer field is not cut, only left unpadded. The type is written
                ' as its numeric value, which Val reads back.
                s &= ("/TYPE=" & CStr(CType(.Type, Byte))).PadRight(10, " "c)
                s &= ("/MAC=" & .MAC).PadRight(20, " "c)
                s &= ("/IP=" & .StaticIP).PadRight(20, " "c)
                s &= ("/PORT=" & CStr(.Port)).PadRight(15, " "c)
                s &= ("/TIMEOUT=" & CStr(.DhcpTimeOut)).PadRight(15, " "c)
                s &= ("/UID=" & .UID).PadRight(15, " "c)
                s &= ("/PWD=" & .PWD).PadRight(15, " "c)
                s &= ("/GATEWAY=" & .Gateway).PadRight(25, " "c)
                s &= ("/SUBMASK=" & .SubMask).PadRight(25, " "c)
                s &= ("/NAME=" & .devName).PadRight(25, " "c)
                s &= ("/UNIPORT=" & CStr(.UniPort)).PadRight(15, " "c)
                s &= ("/ENABLE=" & .Enable).PadRight(15, " "c)
                s &= ("/JOINIP=" & .JoinIP).PadRight(20, " "c)
                s &= ("/VDOPORT=" & CStr(.VdoPort)).PadRight(15, " "c)
                s &= ("/SAPNAME=" & .SapName).PadRight(25, " "c)
                ' FPS is last and ends the line with the CRLF that LoadDevTxtFile splits on.
                s &= "/FPS=" & CStr(.FPS) & vbCrLf
            End With
        Next
        My.Computer.FileSystem.WriteAllText(FileName, s, False)

    End Sub
End Class
