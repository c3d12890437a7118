Imports MySocket
Public Class frmConnect

    Private _DeviceType As enumTypeID
    Private _mac As String

    ''' <summary>
    ''' Shows the form modelessly with Show(owner) and disables frmMain to keep input here;
    ''' FormClosing re-enables it. Port is appended to the IP as "ip:port", and btnConnect_Click
    ''' splits that label text on ":" to recover both parts.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal devType As MySocket.enumTypeID, ByVal mac As String, ByVal ip As String, ByVal port As UInt16) As System.Windows.Forms.DialogResult
        _DeviceType = devType

        lblMac.Text = mac
        lblIP.Text = ip & ":" & port.ToString
        txtUID.Text = ""
        txtPWD.Text = ""
        frmMain.Enabled = False
        Show(owner)
    End Function
    Private Sub SetRegion()
        ' Integer arithmetic gives CornerRadius 30, HalfRadius 15, BorderSize 2 and HalfBorder 1,
        ' so each corner arc sits in a 30 by 30 box.
        Dim CornerRadius As Integer = 60 / 2
        Dim HalfRadius As Integer = CornerRadius \ 2
        Dim BorderSize As Integer = 4 / 2
        Dim HalfBorder As Integer = BorderSize \ 2
        Dim rectBounds As New Rectangle(0, 0, CornerRadius, CornerRadius)
        Dim path As New Drawing2D.GraphicsPath()
        path.AddArc(rectBounds, 180, 90)
        path.AddLine(HalfRadius, HalfBorder, ClientSize.Width - HalfRadius, HalfBorder)
        path.AddArc(New Rectangle(ClientSize.Width - CornerRadius - HalfBorder, 0, CornerRadius, CornerRadius), 270, 90)
        path.AddLine(ClientSize.Width - HalfBorder, CornerRadius, ClientSize.Width - HalfBorder, _
                ClientSize.Height - CornerRadius)
        path.AddArc(New Rectangle(ClientSize.Width - CornerRadius - BorderSize, ClientSize.Height - _
                CornerRadius - BorderSize, CornerRadius, CornerRadius), 0, 90)
        path.AddLine(ClientSize.Width - CornerRadius, ClientSize.Height - BorderSize, CornerRadius, ClientSize.Height - _
                BorderSize)
        path.AddArc(New Rectangle(0, ClientSize.Height - CornerRadius - BorderSize, CornerRadius, CornerRadius), 90, 90)
        path.AddLine(0, ClientSize.Height - CornerRadius, 0, CornerRadius \ 2)
        ' The path runs clockwise from the top-left arc, so the form is clipped to a rounded
        ' rectangle.
        Me.Region = New Region(path)
        path.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmConnect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Enabled = True
        Me.Visible = True
        frmMain.Enabled = True
        ' Undoes the AddHandler in Load, so each opening of the form subscribes to
        ' frmNVD.frmClosed only once.
        RemoveHandler frmNVD.frmClosed, AddressOf frmNVD_Closed
    End Sub
    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler frmNVD.frmClosed, AddressOf frmNVD_Closed
    End Sub
    Private Sub frmNVD_Closed(ByVal nvd As clsNVD)
        Try
            ' Cleanup errors are swallowed so that closing this form still goes ahead.
            removeNVDHandlers(nvd)
            nvd.DisConnect()
            nvd.Dispose()
        Catch ex As Exception

        End Try
        ' Mono closes no disabled form, and this one was disabled while it connected.
        Me.Enabled = True
        Me.Close()
    End Sub
    Private Sub frmConnect_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtUID.Focus()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' Message texts come from labels, so LoadLang in the constructor also sets their language.
        If txtUID.Text = "" OrElse txtPWD.Text = "" Then
            MsgBox(lblMsg0.Text)
            Exit Sub
        End If
        ' Monitor devices are set up in-process; any other type is passed to the external
        ' RemoteCMS client.
        If _DeviceType = enumTypeID.Monitor Then
            Dim nvd As New clsNVD
            nvd.SynchronizingObject = frmMain
            nvd.MacAddress = Me.lblMac.Text
            nvd.RemoteIP = lblIP.Text.Split(":")(0)
            nvd.RemotePORT = Integer.Parse(lblIP.Text.Split(":")(1))
            nvd.SetAccount(txtUID.Text, txtPWD.Text)

            AddHandler nvd.LOGIN_STATE, AddressOf nvd_LOGINSTATE
            AddHandler nvd.SOCK_CONNECT, AddressOf nvd_SOCK_CONNECT
            AddHandler nvd.SOCK_CLOSE, AddressOf nvd_SOCK_CLOSE
            ' The form stays disabled while connecting; nvd_LOGINSTATE, nvd_SOCK_CLOSE or
            ' frmNVD_Closed enable it again.
            Me.Enabled = False
            ' Events then come in order: SOCK_CONNECT starts the login, and LOGIN_STATE reports
            ' the result.
            nvd.Connect()
        Else
            Dim p As New Process
            p.StartInfo.FileName = Application.StartupPath & "\RemoteCMS\RemoteCMSClient.exe"
            ' Fields are passed as key=value pairs separated by ";", in one quoted argument: a
            ' quote is escaped, and so are the backslashes before a quote or the closing quote.
            Dim args As String = "ip=" & lblIP.Text.Split(":")(0) & _
                                    ";port=" & lblIP.Text.Split(":")(1) & _
                                    ";username=" & txtUID.Text & _
                                    ";password=" & txtPWD.Text & _
                                    ";logo=" & myLogoType.ToString
            ' Each quote and the backslashes before it are escaped: a\"b becomes a\\\"b.
            args = System.Text.RegularExpressions.Regex.Replace(args, "(\\*)""", "$1$1\""")
            ' Trailing backslashes are doubled so they don't escape the closing quote: ab\ becomes
            ' "ab\\".
            p.StartInfo.Arguments = """" & System.Text.RegularExpressions.Regex.Replace(args, "(\\+)$", "$1$1") & """"
            p.Start()
            p.Dispose()
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' RemoveHandler only detaches delegates that match these AddressOf targets, so this list must
    ''' mirror btnConnect_Click.
    ''' </summary>
    Private Sub removeNVDHandlers(ByVal nvd As clsNVD)
        RemoveHandler nvd.LOGIN_STATE, AddressOf nvd_LOGINSTATE
        RemoveHandler nvd.SOCK_CONNECT, AddressOf nvd_SOCK_CONNECT
        RemoveHandler nvd.SOCK_CLOSE, AddressOf nvd_SOCK_CLOSE
    End Sub
    Private Sub nvd_SOCK_CONNECT(ByVal sender As clsNVD)
        ' Login can only be sent once the socket is up, using the account stored by SetAccount.
        sender.LoginDevice(sender.UID, sender.PWD)
    End Sub
    Private Sub nvd_LOGINSTATE(ByVal sender As clsNVD, ByVal LoginOk As Boolean)
        If LoginOk = False Then
            removeNVDHandlers(sender)
            sender.DisConnect()
            sender.Dispose()
            Me.Enabled = True
            MsgBox(lblMsg1.Text)
        Else
            ' On success this form is hidden, not closed; frmNVD_Closed closes it once the
            ' settings form is gone.
            Me.Visible = False
            frmNVD.Show(Me, sender)
        End If
    End Sub
    Private Sub nvd_SOCK_CLOSE(ByVal sender As clsNVD)
        removeNVDHandlers(sender)
        sender.DisConnect()
        sender.Dispose()
        ' A close after the settings form has loaded means an open session was lost. Otherwise the
        ' connection failed before login, so the user may retry.
        If frmNVD.IsLoadfrmNVD Then
            frmNVD.CloseSettings()
            MsgBox(lblMsg2.Text)
        Else
            Me.Enabled = True
            MsgBox(lblMsg3.Text)

        End If
    End Sub

    Public Sub New()

        ' 設計工具需要這項呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定

        myMultiLang.LoadLang(Me)
    End Sub
End Class
