' Stand-in for a CMS, which is not here: it listens on the CMS port (UDP 10043) and prints each
' device packet that the program relays under /CMS.
Imports System.Net
Imports System.Net.Sockets

Public Module Program
    Public Sub Main()
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Any, 10043))
        Dim ep As New IPEndPoint(IPAddress.Any, 0)
        Console.WriteLine("CMS stand-in listening on UDP 10043")
        Do
            Dim b() As Byte = udp.Receive(ep)
            Console.WriteLine("{0:HH:mm:ss} from {1}: {2}", DateTime.Now, ep, BitConverter.ToString(b))
        Loop
    End Sub
End Module
