Public Class clsRemotrHOST
	' Creates an ARP call
	Private Declare Function SendARP Lib "iphlpapi.dll" (ByVal DestIP As Integer, ByVal SrcIP As Integer, ByRef pMacAddr As Byte, ByRef PhyAddrLen As Integer) As Integer
	Private Declare Function inet_addr Lib "wsock32.dll" (ByVal s As String) As Integer

	''' <summary>
	''' Returns the MAC address as 12 hex digits for the first address DNS gives for the host,
	''' or "" when the host is blank, the lookup throws or ARP finds no address.
	''' </summary>
	Public Shared Function GetMac(ByVal IPHOST As String) As String
		Dim TmpMac As String = ""
		If Len(IPHOST.Trim) > 0 Then
			Dim pMacAddr(5) As Byte
			Dim PhyAddrLen As Integer = 6
			Dim DestIP As Long                    ' Remote Machine - Format for Inet_Addr()

			Dim ipAdrss() As System.Net.IPAddress
			Try
				ipAdrss = System.Net.Dns.GetHostAddresses(IPHOST)
				DestIP = inet_addr(ipAdrss(0).ToString)
				' SendARP answers 0 when it found the address; any other value is an error code.
				If SendARP(CInt(DestIP), 0, pMacAddr(0), PhyAddrLen) = 0 Then
					TmpMac = Replace(System.BitConverter.ToString(pMacAddr), "-", "")
				End If
			Catch ex As Exception
			End Try
		End If
		Return TmpMac
	End Function
End Class
