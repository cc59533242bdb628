Namespace My.Resources
    ' The images the forms use. The art is missing: each is the blank placeholder Resources/bos.png.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AdisyonPOS.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_32x32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_32x32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checkbox_32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkbox_32x32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_10() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_10"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_20() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_20"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_50() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_50"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_100() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_100"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lira_200() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lira_200"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tahsilat() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tahsilat"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
