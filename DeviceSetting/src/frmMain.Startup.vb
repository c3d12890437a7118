' Startup code for the main form: it reads command-line switches into flags, and when "/CMS" is
' present it loads the config and starts a CMS UDP manager with the saved IP list. The CMS button
' edits that list, saves it and passes it to the running manager.
Imports System.Threading
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub CloseCmsUdpMgr()
        ' Clearing the field after Dispose makes a second call do nothing.
        If Not IsNothing(_CmsUdpMgr) Then
            _CmsUdpMgr.Dispose()
            _CmsUdpMgr = Nothing
        End If
    End Sub

    Private Sub OpenCmsUdpMgr()
        If IsCMSUDP Then
            Me.btnCMS.Visible = True

            myConfig = Config.LoadConfig(ConfigName)

            _CmsUdpMgr = New clsCmsUdpMgr()
            _CmsUdpMgr.ModifyCmsIP(myConfig.CMSIP_LIST)
        End If
    End Sub

    Private Sub btnCMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCMS.Click
        ' myConfig is loaded only in OpenCmsUdpMgr, and only when IsCMSUDP is set.
        If IsCMSUDP AndAlso Not IsNothing(myConfig) Then
            Dim CmsListForm As New frmCmsList()

            If CmsListForm.ShowDialog(Me, myConfig.CMSIP_LIST) = Windows.Forms.DialogResult.OK Then
                myConfig.CMSIP_LIST = CmsListForm.GetCmsIPList()
                myConfig.SaveConfig(ConfigName)

                _CmsUdpMgr.ModifyCmsIP(myConfig.CMSIP_LIST)
            End If

            ' Runs whether or not the dialog returned OK.
            CmsListForm.Dispose()
        End If
    End Sub

    Private Sub ReadCMD()
        If My.Application.CommandLineArgs.Count > 0 Then
            For Each item In My.Application.CommandLineArgs
                ' Matching ignores case and surrounding spaces, so " /debug" enables the debug
                ' log, and unknown arguments are ignored.
                Select Case item.Trim().ToUpper()
                    Case "/DEBUG"
                        clsDebugLog.EnabledDebugLog = True

                    Case "/ASK"
                        clsDebugLog.myDirCmd = clsDebugLog.enumDirCmd.Ask

                    Case "/ACK"
                        clsDebugLog.myDirCmd = clsDebugLog.enumDirCmd.Ack

                    Case "/ENTERPRISE"
                        IsEnterprise = True

                    Case "/CMS"
                        IsCMSUDP = True
                End Select
            Next
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run before OpenCmsUdpMgr, which tests the IsCMSUDP flag set here.
        ReadCMD()

        OpenCmsUdpMgr()

        Me.cbxLanguage.Items.Clear()


        With basPublic.myMultiLang
            For i = 0 To .LangMenu.Length - 1
                Me.cbxLanguage.Items.Add(.LangMenu(i).DisplayName)
            Next

            ' CurrentLang indexes the items, which are added in LangMenu order.
            Me.cbxLanguage.SelectedIndex = .CurrentLang
        End With

        LoadLogoPnlImage(Me.picLogo, Me.lblVersion)

        IsLoadFrmMain = True

    End Sub

End Class
