Imports System.Threading
Imports DeviceStandIn

''' <summary>
''' Starts the device stand-in and one MySocket, with a CMS manager, for every test that talks to
''' the devices.
''' </summary>
Public Class DeviceFixture
    Implements IDisposable

    Public Sock As MySocket
    Public Cms As DeviceSetting.clsCmsUdpMgr

    Public Const M2 As String = "0040A2000002"
    Public Const S3 As String = "0040A2000003"
    Public Const V4 As String = "0040A2000004"
    Public Const H5 As String = "0040A2000005"
    Public Const U6 As String = "0040A2000006"
    Public Const CamPwd As String = "DEVICE_PASSWORD_PLACEHOLDER"

    Public Sub New()
        StandIn.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices.txt"))
        Cms = New DeviceSetting.clsCmsUdpMgr()
        Sock = New MySocket(Cms)
    End Sub

    Public Shared Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            If cond() Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < until
        Return cond()
    End Function

    ''' <summary>
    ''' Answers each message box that this thread shows with the given result and keeps its text,
    ''' until the returned timer is disposed.
    ''' </summary>
    Public Shared Function AnswerBoxes(ByVal answer As DialogResult, ByVal texts As List(Of String)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType.Name = "MessageBoxForm").ToArray
                    texts.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                    f.DialogResult = answer
                Next
            End Sub
        t.Start()
        Return t
    End Function

    Public Shared Function Dev(ByVal mac As String) As MySocket.clsNewDevice
        SyncLock MySocket.dicCurDevice
            Return If(MySocket.dicCurDevice.ContainsKey(mac), MySocket.dicCurDevice(mac), Nothing)
        End SyncLock
    End Function

    ''' <summary>Forgets the devices and queries until all five answered every part.</summary>
    Public Sub Requery()
        Thread.Sleep(200)
        Sock.ClearBuffer()
        Sock.SendQuery(True)
        Assert.True(WaitFor(Function() MySocket.dicCurDevice.Count = 5 AndAlso
            MySocket.dicCurDevice.Values.All(Function(d) d.FwVer <> "" AndAlso d.MtcstSet.SapName <> "" AndAlso d.Baudrate > 0)))
        Thread.Sleep(200)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sock.Dispose()
        Cms.Dispose()
    End Sub
End Class

<CollectionDefinition("Devices")>
Public Class DeviceCollection
    Implements ICollectionFixture(Of DeviceFixture)
End Class
