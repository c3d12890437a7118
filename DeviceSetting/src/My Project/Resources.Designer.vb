Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to Resources.resx; every picture is the blank placeholder in Art\.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DeviceSetting.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exit2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exit2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Export() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Export"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImPort() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImPort"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Modify() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Modify"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property VBar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("VBar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bg1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bg1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property big_NoLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("big_NoLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property s_NoLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_NoLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_3_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_3_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_3_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_3_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_3_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_3_3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_4_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_4_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_4_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_4_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_4_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_4_3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_5_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_5_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_5_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_5_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup_5_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup_5_3"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
