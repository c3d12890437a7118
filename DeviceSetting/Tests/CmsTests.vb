Imports System.Net
Imports System.Net.Sockets
Imports DeviceSetting

<Collection("Devices")>
Public Class CmsTests
    Private fx As DeviceFixture

    Public Sub New(ByVal fixture As DeviceFixture)
        fx = fixture
    End Sub

    <Fact>
    Public Sub Relay_SendsTheAnswersToEachCms_AndNothingOnceDeleted()
        Using cms As New UdpClient(New IPEndPoint(IPAddress.Loopback, clsCmsUdpMgr.CmsPort))
            cms.Client.ReceiveTimeout = 3000
            Dim ep As New IPEndPoint(IPAddress.Any, 0)
            fx.Cms.ModifyCmsIP(New List(Of String) From {"127.0.0.1"})
            Try
                fx.Sock.SendQuery(True)
                Dim b() As Byte = cms.Receive(ep)
                Assert.Equal(&H23, CInt(b(0)))
                ' Any of the answers may arrive first, so the second byte is accepted as either
                ' value.
                Assert.Contains(b(1), New Byte() {&HC8, &H1})
            Finally
                ' The list is emptied in Finally so that later tests in the collection get no
                ' relayed packets, even when an assertion above fails.
                fx.Cms.ModifyCmsIP(New List(Of String))
            End Try
            ' Answers already on their way can still be relayed after the list is emptied. They
            ' are drained after a pause so that they do not count against the check below.
            Threading.Thread.Sleep(500)
            While cms.Available > 0
                cms.Receive(ep)
            End While
            fx.Sock.SendQuery(True)
            Threading.Thread.Sleep(1000)
            ' With no CMS address left, a new query must leave nothing on the socket after a
            ' second.
            Assert.Equal(0, cms.Available)
        End Using
    End Sub

    ''' <summary>Answering No to the close question keeps the window and its CMS relay.</summary>
    <Fact>
    Public Sub CloseAnsweredNo_KeepsRelaying()
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The timer clicks No on the close question, and End Using stops it.
        Using cms As New UdpClient(New IPEndPoint(IPAddress.Loopback, clsCmsUdpMgr.CmsPort)), answer = DeviceFixture.AnswerBoxes(DialogResult.No, New List(Of String))
            cms.Client.ReceiveTimeout = 3000
            Dim main As New frmMain With {.IBroadcast = fx.Sock}
            Dim mgr As New clsCmsUdpMgr
            mgr.ModifyCmsIP(New List(Of String) From {"127.0.0.1"})
            ' frmMain's close handler works on its private _CmsUdpMgr, so the test puts its own
            ' manager, which has a CMS address, into that field.
            GetType(frmMain).GetField("_CmsUdpMgr", flags).SetValue(main, mgr)
            Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
            ' Raises FormClosing as a user close would. If Cancel comes back True, the No answer
            ' kept the window open.
            GetType(Form).GetMethod("OnFormClosing", flags).Invoke(main, {e})
            Assert.True(e.Cancel)
            ' Relay is called directly to show that the refused close left the manager working.
            mgr.Relay({&H23})
            Assert.Equal(&H23, CInt(cms.Receive(New IPEndPoint(IPAddress.Any, 0))(0)))
            main.Dispose()
            mgr.Dispose()
        End Using
    End Sub
End Class

Public Class ConfigTests
    <Fact>
    Public Sub SaveThenLoad_KeepsTheList_MissingOrBrokenFileGivesEmpty()
        ' GetTempFileName creates the file. The Finally removes it whichever step fails.
        Dim file As String = IO.Path.GetTempFileName()
        Try
            Dim c As New Config
            c.CMSIP_LIST.AddRange({"127.0.0.1", "10.0.0.9"})
            c.SaveConfig(file)
            ' The addresses come back in the order they were saved.
            Assert.Equal({"127.0.0.1", "10.0.0.9"}, Config.LoadConfig(file).CMSIP_LIST.ToArray)

            ' A cut-off XML document loads as an empty list instead of throwing.
            IO.File.WriteAllText(file, "<Config><CMSIP_LIST><string>1.2")
            Assert.Empty(Config.LoadConfig(file).CMSIP_LIST)
            IO.File.Delete(file)
            ' A file that no longer exists also loads as an empty list.
            Assert.Empty(Config.LoadConfig(file).CMSIP_LIST)
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub
End Class
