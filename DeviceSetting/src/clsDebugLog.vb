' Writes one text line per received UDP packet that starts with byte 0x23 to a log file, but only
' while the shared EnabledDebugLog switch is on. AddLog builds each line from a timestamp, the
' source address and a readable description that Cmd2Txt decodes from fixed byte offsets. It then
' drops lines by source and direction before handing them to WriteLog. WriteLog appends to the
' file and, once it reaches the size limit, renames it to a free numbered name so that later
' writes start a fresh file. The direction filter and the enable switch are shared by all
' instances, while the path, size and local-source option belong to each instance.
Option Explicit On

Public Class clsDebugLog
	Private Const K As Long = 1024
	Private Const M As Long = K * K
	''' <summary>
	''' 5 * M = 5 * 1048576 = 5242880 bytes, the length at which WriteLog rolls the file over.
	''' </summary>
	Private myFileSize As Long = 5 * M
	''' <summary>
	''' The Log folder under the startup directory need not exist, because WriteLog creates it
	''' before writing.
	''' </summary>
	Private myFilePath As String = Application.StartupPath & "\Log\_Debug.Log"
	Private _DisabledLocalUdp As Boolean = False
	Public Shared EnabledDebugLog As Boolean = False
	Public Enum enumDirCmd
		Ask
		Ack
		Both
	End Enum
	''' <summary>
	''' Used by AddLog: Ask keeps only packets whose third byte is 1, Ack keeps those whose third
	''' byte is 2 or 4, and Both keeps every packet.
	''' </summary>
	Public Shared myDirCmd As enumDirCmd = enumDirCmd.Both
	Private _sp As String = ",       "
	Public Property FileSize() As UInteger
		Get
			Return CUInt(myFileSize)
		End Get
		Set(ByVal Value As UInteger)
			myFileSize = Value
		End Set
	End Property
	Public Property FilePath() As String
		Get
			Return myFilePath
		End Get
		Set(ByVal Value As String)
			myFilePath = Value
		End Set
	End Property
	Public Property DisabledLocalUdp() As Boolean
		Get
			Return _DisabledLocalUdp
		End Get
		Set(ByVal Value As Boolean)
			_DisabledLocalUdp = Value
		End Set
	End Property
	''' <summary>
	''' Matches SrcIP as text against each entry of basPublic.MyIP, so an empty array or no equal
	''' string gives False.
	''' </summary>
	Private Function IsLocalIP(ByVal SrcIP As String) As Boolean
		Dim result As Boolean
		For i As Integer = 0 To basPublic.MyIP.Length - 1
			If basPublic.MyIP(i) = SrcIP Then
				result = True
				Exit For
			End If
		Next
		Return result
	End Function
	Public Sub AddLog(ByVal btyRecv() As Byte, ByVal RemoteEP As System.Net.IPEndPoint)
		If EnabledDebugLog = False Then Exit Sub
		' A length above 6 guarantees bytes 0 to 6, so the hex fallback below and the four-byte
		' read at offset 3 in Cmd2Txt stay in range.
		If (btyRecv.Length > 6) AndAlso (btyRecv(0) = &H23) Then
			Dim _Cmd As String = "DATE: " & Format(Now, "yyyy/MM/dd HH:mm:ss") & _sp
			Dim strSRC As String = RemoteEP.Address.ToString
			_Cmd &= "SRC: " & strSRC & _sp
			Dim strCmdTxt As String
			' Cmd2Txt reads fixed offsets for each command, so a short packet makes it throw. The
			' fallback then shows only the command and reason bytes; for example, bytes 0x01 and
			' 0x02 give "(0x0102) *UnKnow".
			Try
				strCmdTxt = Cmd2Txt(btyRecv)
			Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is IndexOutOfRangeException
				strCmdTxt = "(0x" & Hex(btyRecv(1)).PadLeft(2, "0"c) & Hex(btyRecv(2)).PadLeft(2, "0"c) & ") *UnKnow"
			End Try
			_Cmd &= "CMD" & strCmdTxt & vbCrLf
			' The decoded text is built before this check, so packets skipped here have still been
			' decoded.
			If (DisabledLocalUdp = True) AndAlso (IsLocalIP(strSRC) = True) Then Exit Sub
			Select Case myDirCmd
				Case enumDirCmd.Ask
					If btyRecv(2) = CByte(&H1) Then WriteLog(_Cmd)
				Case enumDirCmd.Ack
					If btyRecv(2) = CByte(&H2) OrElse btyRecv(2) = CByte(&H4) Then WriteLog(_Cmd)
				Case enumDirCmd.Both
					WriteLog(_Cmd)
			End Select
		End If
	End Sub
	''' <summary>
	''' Byte 1 selects the command and byte 2 is the reason, where 1 marks a request in most
	''' branches; the result is the hex prefix followed by a description.
	''' </summary>
	Private Function Cmd2Txt(ByVal btyRecv() As Byte) As String
		Dim msgLog As Object
		Dim CMD As Byte = btyRecv(1)
		Dim ReasonID As UInteger
		Dim REASON As Byte = btyRecv(2)
		' Each byte is padded to two hex digits, so command 0x7 with reason 0x1 gives "(0x0701) ".
		msgLog = "(0x" & Hex(CMD).PadLeft(2, "0"c) & Hex(REASON).PadLeft(2, "0"c) & ") "
		ReasonID = BitConverter.ToUInt32(btyRecv, 3)
		Dim TmpTypeID As MySocket.enumTypeID = MySocket.enumTypeID.Empty
		Dim strMac As String = ""
		Dim IpAdr, IpGw As String
		Dim IpPort, IpDhcpTimOut As UShort
		IpAdr = "" : IpGw = ""
		IpPort = 0 : IpDhcpTimOut = 0
		Dim s As String = ""
		Dim DnsReg10041 As Boolean
		Select Case CMD
			Case &H0
				TmpTypeID = CType(btyRecv(7), MySocket.enumTypeID)
				' Six bytes from offset 14 print as 12 hex digits once the dashes are removed.
				strMac = System.BitConverter.ToString(btyRecv, 14, 6).Replace("-", "")
				' A reason other than 1, 2 or 4 leaves only the hex prefix.
				If REASON = &H1 Then
					msgLog &= "Query Device, TYPE:" & TmpTypeID.ToString & ", MAC:" & strMac
				ElseIf REASON = &H2 Then
					msgLog &= "Response Alive, TYPE:" & TmpTypeID.ToString & ", MAC:" & strMac
				ElseIf REASON = &H4 Then
					msgLog &= "Response Alive For NVD, TYPE:" & TmpTypeID.ToString & ", MAC:" & strMac
				End If
			Case &H1
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				IpAdr = btyRecv(16).ToString.Trim & "." & btyRecv(15).ToString.Trim & "." & btyRecv(14).ToString.Trim & "." & btyRecv(13).ToString.Trim
				' BitConverter uses the machine's byte order, so on little-endian hardware bytes
				' 0x50,0x00 give 80.
				IpPort = System.BitConverter.ToUInt16(btyRecv, 17)
				IpDhcpTimOut = System.BitConverter.ToUInt16(btyRecv, 19)
				IpGw = btyRecv(24).ToString.Trim & "." & btyRecv(23).ToString.Trim & "." & btyRecv(22).ToString.Trim & "." & btyRecv(21).ToString.Trim
				If REASON = &H1 Then
					msgLog &= "*Set IPPort, MAC:" & strMac & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort) & ", DhcpTimOut:" & CStr(IpDhcpTimOut) & ", DefGateWay:" & IpGw
				Else
					msgLog &= "Response IPPort, MAC:" & strMac & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort) & ", DhcpTimOut:" & CStr(IpDhcpTimOut) & ", DefGateWay:" & IpGw
				End If
			Case &H2
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				Dim strUID As String = System.BitConverter.ToString(btyRecv, 13, 16).Replace("-", "")
				' The password is always shown as eight asterisks and no packet bytes are read for
				' it.
				Dim strPwd As String = New String("*"c, 8)
				If REASON = &H1 Then
					msgLog &= "*Set Account, MAC:" & strMac & ", UID:" & strUID & ", PWD:" & strPwd
				Else
					msgLog &= "Response Account, MAC:" & strMac & ", UID:" & strUID & ", PWD:" & strPwd
				End If
			Case &H3
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				If REASON = &H1 Then
					msgLog &= "*Set Mac Address, MAC:" & strMac
				Else
					msgLog &= "Response Mac Address, MAC:" & strMac
				End If
			Case &H6
				' The year byte is added to 2000, and the other fields print without zero padding.
				Dim sDate As String = (2000 + btyRecv(7)).ToString.Trim & "/" & btyRecv(8) & "/" & btyRecv(9) & " " & btyRecv(10) & ":" & btyRecv(11) & ":" & btyRecv(12)
				If REASON = &H1 Then
					msgLog &= "Set Time Calibration DATE:" & sDate
				Else
					msgLog &= "Response Time Calibration DATE:" & sDate
				End If
			Case CByte(&H7)
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				IpAdr = btyRecv(13).ToString.Trim & "." & btyRecv(14).ToString.Trim & "." & btyRecv(15).ToString.Trim & "." & btyRecv(16).ToString.Trim
				IpPort = System.BitConverter.ToUInt16(btyRecv, 17)
				If REASON = &H1 Then
					msgLog &= "Query the members of joystick group, MAC:" & strMac & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort)
				Else
					msgLog &= "Response the members of joystick group, MAC:" & strMac & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort)
				End If
			Case CByte(&H10)
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				' Only a byte 16 value of 1 prints True.
				Dim IsRemote As Boolean = (btyRecv(16) = 1)
				If REASON = &H1 Then
					msgLog &= "Set Interlace, MAC:" & strMac & ", CH:" & CStr(btyRecv(15)) & ", Interlace:" & CStr(IsRemote)
				Else
					msgLog &= "Response Interlace, MAC:" & strMac & ", CH:" & CStr(btyRecv(15)) & ", Interlace:" & CStr(IsRemote)
				End If
			Case CByte(&HC8)
				TmpTypeID = CType(btyRecv(7), MySocket.enumTypeID)
				IpAdr = btyRecv(8).ToString.Trim & "." & btyRecv(9).ToString.Trim & "." & btyRecv(10).ToString.Trim & "." & btyRecv(11).ToString.Trim
				IpPort = System.BitConverter.ToUInt16(btyRecv, 12)
				strMac = System.BitConverter.ToString(btyRecv, 14, 6).Replace("-", "")
				If REASON = &H1 Then
					msgLog &= "Query Alive Ex, TYPE:" & TmpTypeID.ToString & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort) & ", MAC:" & strMac
				Else
					msgLog &= "Response Alive Ex, TYPE:" & TmpTypeID.ToString & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort) & ", MAC:" & strMac
				End If
			Case CByte(&HC9)
				strMac = System.BitConverter.ToString(btyRecv, 8, 6).Replace("-", "")
				' In a request, byte 7 selects set (0) or get (1); a response needs 2. Any other
				' value leaves only the prefix.
				s = btyRecv(14).ToString.Trim & "." & btyRecv(15).ToString.Trim & "." & btyRecv(16).ToString.Trim & "." & btyRecv(17).ToString.Trim
				If REASON = &H1 Then
					If btyRecv(7) = CByte(&H0) Then
						msgLog &= "*Set SubMask, MAC:" & strMac & ", SubMask:" & s
					ElseIf btyRecv(7) = CByte(&H1) Then
						msgLog &= "Get SubMask"
					End If
				Else
					If btyRecv(7) = CByte(&H2) Then
						msgLog &= "Response SubMask, MAC:" & strMac & ", SubMask:" & s
					End If
				End If
			Case CByte(&HAA)
				If REASON = &H1 Then
					' Byte 13 selects lock only, unlock only, or lock with address settings, and
					' only the last of these reads the MAC and address fields.
					If btyRecv(13) = CByte(&H0) Then
						msgLog &= "*Set Lock Only"
					ElseIf btyRecv(13) = CByte(&H1) Then
						msgLog &= "Set Unlock Only"
					ElseIf btyRecv(13) = CByte(&H2) Then
						strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
						IpAdr = btyRecv(14).ToString.Trim & "." & btyRecv(15).ToString.Trim & "." & btyRecv(16).ToString.Trim & "." & btyRecv(17).ToString.Trim
						IpPort = System.BitConverter.ToUInt16(btyRecv, 18)
						IpDhcpTimOut = System.BitConverter.ToUInt16(btyRecv, 20)
						IpGw = btyRecv(22).ToString.Trim & "." & btyRecv(23).ToString.Trim & "." & btyRecv(24).ToString.Trim & "." & btyRecv(25).ToString.Trim
						msgLog &= "Set lock MAC:" & strMac & ", IP:" & IpAdr & ", PORT:" & CStr(IpPort) & ", DhcpTimOut:" & CStr(IpDhcpTimOut) & ", DefGateWay:" & IpGw
					End If
				Else
					msgLog &= "Response IP Gateway Lock"
				End If
			Case CByte(&HAB)
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				Dim LockOnly As Boolean = (btyRecv(13) = 1)
				If REASON = &H1 Then
					msgLog &= "Quary IP Lock State, MAC:" & strMac & ", LOCK:" & CStr(LockOnly)
				Else
					msgLog &= "Response IP Lock State, MAC:" & strMac & ", LOCK:" & CStr(LockOnly)
				End If
			Case CByte(&HAC)
				' Here, as in 0xC9, the MAC starts at offset 8 rather than 7.
				strMac = System.BitConverter.ToString(btyRecv, 8, 6).Replace("-", "")
				If REASON = &H1 Then
					msgLog &= "Quary Name MappinNo FwVer, MAC:" & strMac
				Else
					msgLog &= "Response Name MappinNo FwVer, MAC:" & strMac
				End If
			Case CByte(&HFC)
				DnsReg10041 = (btyRecv(7) = 1)
				If REASON = &H1 Then
					msgLog &= "Set Dns Reg Enable:" & CStr(DnsReg10041)
				Else
					msgLog &= "Response Dns Reg Enable:" & CStr(DnsReg10041)
				End If
			Case CByte(&HFD)
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				If REASON = &H1 Then
					msgLog &= "*Set Reboot, MAC:" & strMac
				Else
					msgLog &= "Response Reboot, MAC:" & strMac
				End If
			Case &HFE
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				' The message runs from offset 17 to two bytes before the end. A packet shorter
				' than 19 bytes gives a negative length, and the resulting ArgumentException is
				' caught in AddLog.
				Dim xLen As Integer = btyRecv.Length - 19
				Dim TmpAlarm As String = System.BitConverter.ToString(btyRecv, 17, xLen)
				' Only reason 2 adds text; any other reason leaves just the prefix.
				If REASON = &H2 Then
					msgLog &= "*SOS, MAC:" & strMac & ", Message:" & TmpAlarm
				End If
			Case &HFF
				strMac = System.BitConverter.ToString(btyRecv, 7, 6).Replace("-", "")
				If REASON = &H1 Then
					msgLog &= "*Set Reset, MAC:" & strMac
				Else
					msgLog &= "Response Reset, MAC:" & strMac
				End If
			Case Else
				msgLog &= "*UnKnow"
		End Select
		Return CStr(msgLog)
	End Function
	Private Sub WriteLog(ByVal txtLog As String)
		Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(myFilePath)
		If My.Computer.FileSystem.DirectoryExists(fi.DirectoryName) = False Then
			My.Computer.FileSystem.CreateDirectory(fi.DirectoryName)
		End If
		' Appending creates the file when it is missing.
		My.Computer.FileSystem.WriteAllText(myFilePath, txtLog, True)
		' The size is checked after the append, so the line that crosses the limit stays in the
		' file being archived.
		If (fi.Length >= myFileSize) Then
			Dim TmpFileName As String = ""
			Dim seq As Integer = 0
			Dim nName As String
			' Tries "0_<name>.log" through "99_<name>.log", for example "0__Debug.Log.log", and
			' takes the first name not present.
			For i As Integer = 0 To 99
				nName = String.Format("{0}_{1}.log", seq, fi.Name)
				If My.Computer.FileSystem.FileExists(fi.DirectoryName & "\" & nName) = False Then
					TmpFileName = nName
					Exit For
				End If
				seq += 1
			Next
			' When all 100 names are taken, the number 0 name is deleted for reuse; if that delete
			' fails, the method returns without rolling over and the log keeps growing.
			If TmpFileName = "" Then
				TmpFileName = String.Format("{0}_{1}.log", 0, fi.Name)
				Try
					My.Computer.FileSystem.DeleteFile(fi.DirectoryName & "\" & TmpFileName)
				Catch ex As Exception
					Exit Sub
				End Try
			End If
			Try
				' RenameFile takes a bare name, so the archive stays in the same folder; a failed
				' rename is ignored and logging continues in the same file.
				My.Computer.FileSystem.RenameFile(myFilePath, TmpFileName)
			Catch ex As Exception
			End Try
		End If
	End Sub
End Class
