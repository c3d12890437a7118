' Holds application-wide state: the IP list, language and firmware helpers, the MAC text, the
' config object and its path, and the logo state. LoadLogoPnlImage must run before the other logo
' loaders, because it alone sets myLogoType and LogoBmp. LoadLogoBigImage and LoadLogoSmallImage
' then reuse that bitmap.
Imports System.Net.NetworkInformation
Module basPublic
    Public MyIP() As String
    Public myMultiLang As clsMultiLang = New clsMultiLang
    Public IsLoadFrmMain As Boolean = False
    Public IsEnterprise As Boolean = False
    Public CurFw As clsCurFw = New clsCurFw
    ''' <summary>
    ''' Computed once, when the module first initializes, by calling GetMac.
    ''' </summary>
    Public MyMac As String = Replace(GetMac, ":", "")
    Public Enum enumLogoType
        NoLogo
        TxLogo
    End Enum
    Public myLogoType As enumLogoType = enumLogoType.NoLogo
    Public LogoBmp As System.Drawing.Bitmap = Nothing
    Public MySetNameMgr As clsSetNameMgr = New clsSetNameMgr
    Public myConfig As Config = Nothing
    ''' <summary>
    ''' The config file is kept beside the executable.
    ''' </summary>
    Public ConfigName As String = Application.StartupPath & "\App.Set"
    Public Function GetMac() As String
        Dim dtmp As String = "001122334455"

        Dim adapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()

        If adapters.Length > 0 Then
            Dim i As Integer
            ' Only the first Ethernet adapter in enumeration order is used; with none, the fixed
            ' fallback text in dtmp is returned.
            For i = 0 To adapters.Length - 1
                If adapters(i).NetworkInterfaceType = NetworkInterfaceType.Ethernet Then
                    dtmp = adapters(i).GetPhysicalAddress().ToString()
                    Exit For
                End If
            Next
        End If
        Return dtmp
    End Function
    Public Sub LoadLogoPnlImage(ByVal obj As PictureBox, ByVal lbl As Label)
        Dim LogoFile As String = Application.StartupPath & "\Logo.sys"
        If My.Computer.FileSystem.FileExists(LogoFile) Then
            myLogoType = enumLogoType.TxLogo
            ' Read through the managed file API, as Mono's GDI+ takes no backslash path.
            LogoBmp = New Bitmap(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(LogoFile)))
            ' Each PictureBox receives its own clone, so LogoBmp stays available for the big and
            ' small loaders.
            obj.BackgroundImage = CType(LogoBmp.Clone, Bitmap)
        End If
        lbl.Text = IIf(myLogoType = enumLogoType.TxLogo, "Copyright(C)Fabrikam Ltd., 1992-2015.", "Copyright(C)Contoso Ltd., 1992-2015.")
    End Sub
    Public Sub LoadLogoBigImage(ByVal obj As PictureBox)
        Select Case myLogoType
            Case enumLogoType.TxLogo
                obj.BackgroundImage = CType(LogoBmp.Clone, Bitmap)
            ' For NoLogo nothing is assigned, so whatever image the PictureBox already has is
            ' kept.
            Case Else

        End Select
    End Sub
    Public Sub LoadLogoSmallImage(ByVal obj As PictureBox)
        Select Case myLogoType
            Case enumLogoType.TxLogo
                obj.BackgroundImage = CType(LogoBmp.Clone, Bitmap)
            Case Else

        End Select
    End Sub
End Module
