''' <summary>
''' Renames the channels of one networked device and reports back when the job ends. The manager
''' fills the public fields, later assigns and connects txCam, and on a successful login the
''' LOGIN_STATE handler sends the names. The last channel's name ack, a failed login or a socket
''' close each raise _EvnRemoveMAC, which passes Mac, the list view, the item and SetIpLock back
''' unchanged. Dispose releases txCam.
''' </summary>
Public Class clsSetName
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                CloseTxCam()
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

    Public Mac As String
    Public TypeID As MySocket.enumTypeID
    Public IP As String
    Public PORT As Integer
    Public ChCount As Integer = 1
    Public ReflvwDevices As ListView = Nothing
    Public defCamName As String = ""
    Public Item As ListViewItem = Nothing
    Public SetIpLock As Boolean = False

    Private Sub CloseTxCam()
        If Not IsNothing(txCam) Then
            txCam.Dispose()
            txCam = Nothing
        End If
    End Sub
    Public WithEvents txCam As ClassWebCamPlug = Nothing

    Private Sub txCam_LOGIN_STATE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String, ByVal LoginOk As Boolean) Handles txCam.LOGIN_STATE
        If LoginOk = True Then
            ' A non-empty defCamName is sent once, to channel 0 only; otherwise each of the
            ' ChCount channels gets a generated name.
            If defCamName <> "" Then
                Me.txCam.SetCamName(0, defCamName)
                Console.WriteLine("~~~~~~~~~~~~~~~~~~~~~~~~>>> SET MAC({0}).NAME={1}", MacAddr, defCamName)
            Else
                For I As Integer = 0 To Me.ChCount - 1
                    ' The name is a two-digit channel index followed by Mac without its first two
                    ' characters, e.g. channel 3 of Mac AABBCCDDEEFF gives 03BBCCDDEEFF.
                    Dim tmpName As String = I.ToString.Trim.PadLeft(2, "0"c) & Me.Mac.Substring(2)
                    txCam.SetCamName(I, tmpName)
                Next
            End If
            Exit Sub
        End If
        ' Reached only when login failed, so the entry is still reported for removal.
        RaiseEvent _EvnRemoveMAC(Me.Mac, Me.ReflvwDevices, Me.Item, SetIpLock)

    End Sub
    Private Sub txCam_CameraNameAck(ByVal sender As ClassWebCamPlug, ByVal CameraName As String, ByVal chNo As Byte) Handles txCam.CameraNameAck
        If sender.LoginOK = True Then
            Console.WriteLine("--------->>  Camera Name Ack = CH({0}) = {1}", chNo, CameraName)
            If Me.defCamName <> "" Then
                ' With a fixed name, the ack for the last channel (ChMAX - 1) ends the job, even
                ' though only channel 0 was named.
                If chNo = sender.ChMAX - 1 Then
                    RaiseEvent _EvnRemoveMAC(Me.Mac, Me.ReflvwDevices, Me.Item, SetIpLock)
                End If
                Exit Sub
            End If
            ' Generated names are 12 characters long, and characters 2 to 5 come from the same
            ' positions of Mac; these must match the fixed value before the last channel's ack
            ' ends the job.
            If CameraName.Length = 12 AndAlso CameraName.Substring(2, 4) = "40A2" Then
                If chNo = sender.ChMAX - 1 Then
                    RaiseEvent _EvnRemoveMAC(Me.Mac, Me.ReflvwDevices, Me.Item, SetIpLock)
                End If
            End If
        End If
    End Sub
    Private Sub txCam_SOCK_CLOSE(ByVal sender As ClassWebCamPlug, ByVal MacAddr As String) Handles txCam.SOCK_CLOSE
        RaiseEvent _EvnRemoveMAC(Me.Mac, Me.ReflvwDevices, Me.Item, SetIpLock)
    End Sub
    Public Event _EvnRemoveMAC(ByVal MacAddr As String, ReflvwDevices As ListView, Item As ListViewItem, SetIpLock As Boolean)

End Class
