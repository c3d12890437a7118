Imports System.Windows.Forms

''' <summary>
''' Collects the target's current address, a DHCP flag, the new address, mask and gateway, and a
''' user name and password, then passes them all to clsCGI_IpSet.CGI_SetIP when OK is pressed.
''' </summary>
Public Class frmCGI_SetIP
    ''' <summary>
    ''' Fills every field from the arguments before the form is shown, and returns the base dialog's
    ''' result.
    ''' </summary>
    Public Overloads Function ShowDialog(oldIP As String, IsDHCP As Boolean, NewIP As String, SubMask As String, GateWay As String) As DialogResult
        txtOldIP.IPAddr = oldIP
        txtNewIP.IPAddr = NewIP
        txtSubMask.IPAddr = SubMask
        txtGateWay.IPAddr = GateWay

        ' A change here raises CheckedChanged, which enables or disables the address fields.
        chkDhcp.Checked = IsDHCP

        Return MyBase.ShowDialog()
    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' btnOK carries DialogResult.OK, so the dialog closes with OK after this returns.
        clsCGI_IpSet.CGI_SetIP(txtOldIP.IPAddr, Me.chkDhcp.Checked, txtNewIP.IPAddr, txtSubMask.IPAddr, txtGateWay.IPAddr, Me.txtUid.Text, Me.txtPwd.Text)
    End Sub

    ''' <summary>
    ''' The disabled fields keep their values, and btnOK_Click still passes them to CGI_SetIP even
    ''' when DHCP is checked.
    ''' </summary>
    Private Sub chkDhcp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDhcp.CheckedChanged
        If chkDhcp.Checked Then
            txtNewIP.Enabled = False
            txtSubMask.Enabled = False
            txtGateWay.Enabled = False
        Else
            txtNewIP.Enabled = True
            txtSubMask.Enabled = True
            txtGateWay.Enabled = True
        End If

    End Sub

    Private Sub txtNewIP_Validated(sender As System.Object, e As System.EventArgs) Handles txtNewIP.Validated
        Dim NewIPArray() As String
        Dim GateWayIPArray() As String
        Dim strGateWayAddr As String

        NewIPArray = txtNewIP.IPAddr.Split(New Char() {"."c})
        GateWayIPArray = txtGateWay.IPAddr.Split(New Char() {"."c})

        ' The gateway is left untouched unless both addresses split into exactly four parts.
        If (Not IsNothing(GateWayIPArray) AndAlso GateWayIPArray.Length = 4 AndAlso NewIPArray.Length = 4) Then
            strGateWayAddr = String.Format("{0}.{1}.{2}.{3}", NewIPArray(0), NewIPArray(1), NewIPArray(2), GateWayIPArray(3))
            txtGateWay.IPAddr = strGateWayAddr
        End If

    End Sub
End Class
