' Declares the designer-managed part of the main window: the child controls it hosts, the disposal
' of its component container, and the form-level state fields kept alongside them. The controls
' are two device list views, each with its own column headers, plus layout panels, labels, buttons
' and a UI timer. The fields after the region hold sort directions, values for a pending change,
' and socket and manager references, all starting at their type defaults until assigned.
Option Explicit On

Imports System.io
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is only created when the designer adds non-visual components,
        ' so it may be Nothing. Managed cleanup runs only when disposing is True, not on the
        ' finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's handle and child controls are released
        ' even when there was no container to dispose.
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    Friend WithEvents colType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents picMax As System.Windows.Forms.PictureBox
    Friend WithEvents tlpBg0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpLogo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBg1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCol14 As System.Windows.Forms.Label
    Friend WithEvents lblCol13 As System.Windows.Forms.Label
    Friend WithEvents lblCol12 As System.Windows.Forms.Label
    Friend WithEvents lblCol11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLockCount As System.Windows.Forms.Label
    Friend WithEvents tpgDev As System.Windows.Forms.TabControl
    Friend WithEvents pgDev As System.Windows.Forms.TabPage
    Friend WithEvents pgMtcst As System.Windows.Forms.TabPage
    Friend WithEvents btnExpansion As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
    Friend WithEvents lblCol15 As System.Windows.Forms.Label
    Friend WithEvents lblMsg11 As System.Windows.Forms.Label
    Friend WithEvents lblMsg10 As System.Windows.Forms.Label
    Friend WithEvents lblMsg9 As System.Windows.Forms.Label
    Friend WithEvents lblMsg8 As System.Windows.Forms.Label
    Friend WithEvents lblMsg14 As System.Windows.Forms.Label
    Friend WithEvents lblMsg13 As System.Windows.Forms.Label
    Friend WithEvents lblMsg12 As System.Windows.Forms.Label
    Friend WithEvents btnSetNameToMac As System.Windows.Forms.Button

    Friend WithEvents btnCMS As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update the list views
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents tmrUpdateUI As System.Windows.Forms.Timer
    ''' <summary>
    ''' Uses the ListViewNF type from this project rather than the standard ListView; the coh
    ''' headers below belong to it.
    ''' </summary>
    Friend WithEvents lvwDevices As DeviceSetting.ListViewNF
    Friend WithEvents cohType As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohMac As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohStaticIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohDeafultGateway As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohDHCP_TimeOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohDNS As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohWanDN As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohWanPN As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohSubMask As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohMapNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohFwVer As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohFlashCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents coBaudrate As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A second ListViewNF with its own col headers, kept separate from lvwDevices.
    ''' </summary>
    Friend WithEvents lvwMtcst As DeviceSetting.ListViewNF
    Friend WithEvents colMac As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUniPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEnable As System.Windows.Forms.ColumnHeader
    Friend WithEvents colJoinIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVdoPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSapName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFps As System.Windows.Forms.ColumnHeader

#End Region

    ''' <summary>
    ''' Starts False until set.
    ''' </summary>
    Private IsCMSUDP As Boolean

    ''' <summary>
    ''' Nothing until assigned, so any use must follow its creation.
    ''' </summary>
    Private _CmsUdpMgr As clsCmsUdpMgr

    Const ReloadSec As Integer = 10

    ''' <summary>
    ''' Public so other classes can reach the socket; it is Nothing until assigned.
    ''' </summary>
    Public IBroadcast As MySocket

    ''' <summary>
    ''' A String field defaults to Nothing, not an empty string, until assigned.
    ''' </summary>
    Private CheckIP As String
    ''' <summary>
    ''' Public, so other classes can set this before a change is sent.
    ''' </summary>
    Public PrepareToSendDevice As String '準備要改變的設備類型
    Public PrepareToSendUid As String
    Public IsModify As Boolean '是否要單一修改

    Private Const CLM_HD_NUM As Integer = 14 '欄位數

    ''' <summary>
    ''' Each SortOrder field starts at SortOrder.None, the enum's zero value, so the first state is
    ''' unsorted; separate fields let each ordering toggle independently.
    ''' </summary>
    Private Sorting As SortOrder
    Private CountSorting As SortOrder

    ''' <summary>
    ''' Created with the form through New, so it is available as soon as the constructor finishes.
    ''' </summary>
    Public DevSeting As New clsDevSeting

    ''' <summary>
    ''' Point is a value type, so this starts at (0,0) rather than Nothing.
    ''' </summary>
    Public OffsetPoint As Point '自由拉移動 視窗
    Private MtcstSorting As SortOrder

End Class
