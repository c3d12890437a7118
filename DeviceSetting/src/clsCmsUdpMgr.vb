Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Under /CMS, relays a copy of every device packet that MySocket receives to each CMS address in
''' its list, at CmsPort. With an empty list it sends nothing.
''' </summary>
Public Class clsCmsUdpMgr
    Implements IDisposable

    Public Const CmsPort As Integer = 10043

    Private _udp As New UdpClient()
    Private _lstCmsIP As New List(Of IPEndPoint)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Replaces the list relayed to; entries that are not addresses are left out.
    ''' </summary>
    Public Sub ModifyCmsIP(ByVal list As List(Of String))
        Dim lst As New List(Of IPEndPoint)
        For Each s As String In list
            Dim ip As IPAddress = Nothing
            If IPAddress.TryParse(s.Trim, ip) Then lst.Add(New IPEndPoint(ip, CmsPort))
        Next
        SyncLock _lstCmsIP
            _lstCmsIP.Clear()
            _lstCmsIP.AddRange(lst)
        End SyncLock
    End Sub

    Public Sub Relay(ByVal b() As Byte)
        SyncLock _lstCmsIP
            For Each ep As IPEndPoint In _lstCmsIP
                Try
                    _udp.Send(b, b.Length, ep)
                Catch ex As Exception
                    Console.WriteLine("clsCmsUdpMgr.Relay {0}", ex.Message)
                End Try
            Next
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock _lstCmsIP
            _lstCmsIP.Clear()
            _udp.Close()
        End SyncLock
    End Sub
End Class
