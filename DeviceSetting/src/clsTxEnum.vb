''' <summary>
''' Shared protocol constants: the descriptor codes, the login and remote flags, a stream-channel
''' helper and a start time fixed when the class is first used.
''' </summary>
Public Class clsTxEnum


    ''' <summary> (String.Equals("Local", 0)
    '''
    '''  String.Equals("Remote", 1) ) </summary>
    Enum enumIsRemote As Byte
        ''' <summary> (0)本機服務 </summary>
        Local = 0
        ''' <summary> (1)遠端服務 </summary>
        Remote = 1
    End Enum

    ''' <summary>
    ''' Byte-sized flag telling the device whether to send audio and video after login.
    ''' </summary>
    Enum enum_LoginAudioVideo As Byte
        ''' <summary> (0)不傳送聲音/影像 </summary>
        DisableAudioVideo = 0
        ''' <summary> (1)傳送聲音/影像 </summary>
        SendAudioVideo = 1
    End Enum

    ''' <summary> NET Descriptor  </summary>
    Enum enumDesc As Byte
        ''' <summary>
        ''' Members are Byte-sized because a code must fit the single descriptor byte that
        ''' Create192Pack copies from the command's first byte into header byte 5.
        ''' </summary>
        TX_Login = 0
        ''' <summary>(Ack)Response Login</summary>
        Response_Login = 1

        ''' <summary>標題顯示</summary>
        LogoInfo = &H7

        Response_VideoHead = &H10
        Response_VideoFrame = &H11
        Response_AudioHead = &H12
        Response_AudioFrame = &H13
        ''' <summary> Tx DVR Send to Camera</summary>
        Set_AudioOutHead = &H1C
        ''' <summary> Tx DVR Send to Camera</summary>
        Set_AudioOutFrame = &H1D

        CardReadInfo = &H1E

        ''' <summary>(視訊-Nofrce-丟棄)監控畫面</summary>
        Response_SsuFrame = &H19


        ''' <summary>*回覆 設定命令</summary>
        Response_Setting = &HA0

        ''' <summary>*回覆I2CData</summary>
        Response_I2C = &HB9

        ''' <summary>*設定視訊來源選擇(相機類型 1:re 2:imec 3:owl 4:txdvr 5:k2)</summary>
        Set_VideoSource = &H90
        ''' <summary>
        ''' Each setting has its own Set, Get and Response codes in no fixed order (TTL is C2, C0,
        ''' C1), so never compute one code from another.
        ''' </summary>
        Get_VideoSource = &H91
        Response_VideoSource = &H92

        ''' <summary>*設置 Audio 狀態</summary>
        Set_AudioState = &H42
        ''' <summary>*取得 Audio 狀態</summary>
        Get_AudioState = &H4A
        ''' <summary>*Audio 狀態</summary>
        Response_AudioState = &H4B

        ''' <summary>*設置系統時間</summary>
        Set_SystemTime = &H61
        ''' <summary>*取得系統時間</summary>
        Get_SystemTime = &H65
        ''' <summary>*系統時間</summary>
        Response_SysTime = &H66

        ''' <summary>*設置系統 TTL</summary>
        Set_TTL = &HC2
        ''' <summary>*取得系統 TTL</summary>
        Get_TTL = &HC0
        ''' <summary>*系統 TTL</summary>
        Response_TTL = &HC1

        ''' <summary>*設置相機名稱</summary>
        Set_CameraName = &H43
        ''' <summary>*取得相機名稱</summary>
        Get_CameraName = &H4C
        ''' <summary>*相機名稱</summary>
        Response_CameraName = &H4D

        ''' <summary>*設置警報設定</summary>
        Set_AlarmSetting = &HD2
        ''' <summary>*取得警報設定</summary>
        Get_AlarmSetting = &HD3
        ''' <summary>*警報設定</summary>
        Response_AlarmSetting = &HD4

        ''' <summary>*設置影像解析度</summary>
        Set_Resolution = &H20
        ''' <summary>*取得影像解析度</summary>
        Get_Resolution = &H28
        ''' <summary>*影像解析度</summary>
        Response_Resolution = &H29


        ''' <summary>*設置亮度</summary>
        Set_Brightness = &H21
        ''' <summary>*取得亮度</summary>
        Get_Brightness = &H2A
        ''' <summary>*亮度</summary>
        Response_Brightness = &H2B


        ''' <summary>*設置對比</summary>
        Set_Contrast = &H22
        ''' <summary>*取得對比</summary>
        Get_Contrast = &H2C
        ''' <summary>*對比</summary>
        Response_Contrast = &H2D

        ''' <summary>*設置飽和度</summary>
        Set_Saturation = &H23
        ''' <summary>*取得飽和度</summary>
        Get_Saturation = &H2E
        ''' <summary>*飽和度</summary>
        Response_Saturation = &H2F


        ''' <summary>*設置銳利度</summary>
        Set_Sharpness = &H24
        ''' <summary>*取得銳利度</summary>
        Get_Sharpness = &H30
        ''' <summary>*銳利度</summary>
        Response_Sharpness = &H31


        ''' <summary>*設置清晰度 色調 </summary>
        Set_Hue = &H25
        ''' <summary>*取得清晰度 色調 狀態</summary>
        Get_Hue = &H32
        ''' <summary>* 清晰度 色調 狀態</summary>
        Response_Hue = &H33

        ''' <summary>*設置伽瑪</summary>
        Set_Gamma = &H26
        ''' <summary>*取得伽瑪</summary>
        Get_Gamma = &H34
        ''' <summary>*伽瑪</summary>
        Response_Gamma = &H35

        ''' <summary>*設置壓縮率設定</summary>
        Set_Compress = &H27
        ''' <summary>*取得壓縮率設定</summary>
        Get_Compress = &H36
        ''' <summary>*壓縮率設定</summary>
        Response_Compress = &H37

        ''' <summary>*設定另外 TxChannel 的IP</summary>
        Des_OtherChannel = &H38

        ''' <summary>*設定影像來源(1:單工 2:雙工_前 3:雙工_後</summary>
        SetVideoSelect = &H39

        ''' <summary>*狗狗要吃飼料了.....(有看門狗的設備，要定時發送)</summary>
        WatchDogState = &H3A


        ''' <summary>*設置限制 FPS</summary>
        Set_FrameRate = &H40
        ''' <summary>*取得限制 FPS</summary>
        Get_FrameRate = &H46
        ''' <summary>*限制 FPS</summary>
        Response_FrameRate = &H47

        ''' <summary>*取得韌體版本</summary>
        Get_FwVer = &H50
        ''' <summary>*下發韌體版本</summary>
        Response_FwVer = &H51

        ''' <summary>*傳送 PTZ 視野清單</summary>
        PTZSequence = &H52

        ''' <summary>*傳送 IVS 辨識範圍</summary>
        IVS_DtectRoi = &H53

        ''' <summary>*傳送 移動物狀態</summary>
        MotionObj = &H55

        ''' <summary>*電子圍籬</summary>
        ElectricFence = &H57

        ''' <summary>警報服務狀態</summary>
        Get_AlarmState = &HD0
        ''' <summary>警報服務狀態</summary>
        Response_AlarmState = &HD1


        ''' <summary>取得 MAC 位置</summary>
        Get_MacAddr = &HD9
        ''' <summary>回傳 MAC 位置</summary>
        Response_MacAddr = &HDA

        ''' <summary>警報盒內容</summary>
        AlarmBox = &HD8

        Cms_Setting = &HDB

        RecordSetting = &HDC

        '21 f1 ch f3 f4 	0xdd 	 絆線設定 f1 0x00表示 OK. 0x01表示 參數 有問題
        TrapWire = &HDD

        ''' <summary>*雲台控制</summary>
        PtzCtrl = &HC4

        ''' <summary>回傳USB 版本</summary>
        VersionInfo = &HBC

        ''' <summary>傳送資訊</summary>
        InfoData = &H77

        ''' <summary>聯繫確認要求認證方式</summary>
        Response_Handshaking = &H79


        ''' <summary>資訊通知</summary>
        Des_MonkGroup = &HF3

        '錄影機-----------------
        ''' <summary>錄影機狀態</summary>
        dvr_State = &H85

        ''' <summary>選擇分頁</summary>
        dvr_SelectPage = &H86

        ''' <summary>分頁密碼</summary>
        dvr_PagePwd = &H87

        ''' <summary>錄影串流</summary>
        dvr_RecStream = &H88

        ''' <summary>錄影設定</summary>
        dvr_Setup = &H89

        ''' <summary>回放控制</summary>
        dvr_PlayAction = &H8A

        ''' <summary>直播資訊</summary>
        dvr_LiveInfo = &H8B

        ''' <summary>硬碟管理</summary>
        dvr_HddMgr = &H8C

        dvr_VideoIframePosition = &H8D

        dvr_LogInfo = &H8E

        ''' <summary>UDP轉傳</summary>
        CMS_UdpBypass = &HAE

    End Enum


    ''' <summary>
    ''' Reads the channel from the member name, e.g. Ch_15_0 (value 16) gives 15. The values follow
    ''' no single formula, since channels 0 and 15 break the high-nibble pattern. Renaming a member
    ''' changes the result, and a value with no member gives a name without "_", so index 1 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function ChIdToChNo(ByVal chId As clsTx192Buf.enumStrmIndex) As Integer
        Return CInt(chId.ToString.Split("_"c)(1))
    End Function


    ''' <summary>開始時間</summary>
    Public Shared ReadOnly timeT_Start As DateTime

    ''' <summary>
    ''' Runs once, on first use of clsTxEnum, and uses local time.
    ''' </summary>
    Shared Sub New()
        Dim tNow = DateTime.Now
        ' Midnight two days before today plus five hours: any time today gives 05:00 two days ago.
        timeT_Start = tNow.Date.AddDays(-2).AddHours(5)
    End Sub

End Class
