Namespace My.Resources
    ' My.Resources: the files in Resources.resx, each read as Byte().
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApp6.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property quickbms() As Byte()
            Get
                Return CType(ResourceManager.GetObject("quickbms"), Byte())
            End Get
        End Property

        Friend ReadOnly Property en() As Byte()
            Get
                Return CType(ResourceManager.GetObject("en"), Byte())
            End Get
        End Property

        Friend ReadOnly Property yenis() As Byte()
            Get
                Return CType(ResourceManager.GetObject("yenis"), Byte())
            End Get
        End Property

        Friend ReadOnly Property sherlock() As Byte()
            Get
                Return CType(ResourceManager.GetObject("sherlock"), Byte())
            End Get
        End Property

        Friend ReadOnly Property barnes() As Byte()
            Get
                Return CType(ResourceManager.GetObject("barnes"), Byte())
            End Get
        End Property

        Friend ReadOnly Property barnes_s() As Byte()
            Get
                Return CType(ResourceManager.GetObject("barnes_s"), Byte())
            End Get
        End Property

        Friend ReadOnly Property golden_lion_ms_h4() As Byte()
            Get
                Return CType(ResourceManager.GetObject("golden_lion_ms_h4"), Byte())
            End Get
        End Property

        Friend ReadOnly Property golden_lion_ms_h4_s() As Byte()
            Get
                Return CType(ResourceManager.GetObject("golden_lion_ms_h4_s"), Byte())
            End Get
        End Property

        Friend ReadOnly Property item_gazety() As Byte()
            Get
                Return CType(ResourceManager.GetObject("item_gazety"), Byte())
            End Get
        End Property

        Friend ReadOnly Property nomera() As Byte()
            Get
                Return CType(ResourceManager.GetObject("nomera"), Byte())
            End Get
        End Property

        Friend ReadOnly Property nomera_n2() As Byte()
            Get
                Return CType(ResourceManager.GetObject("nomera_n2"), Byte())
            End Get
        End Property

        Friend ReadOnly Property nomera_s() As Byte()
            Get
                Return CType(ResourceManager.GetObject("nomera_s"), Byte())
            End Get
        End Property

        Friend ReadOnly Property font1() As Byte()
            Get
                Return CType(ResourceManager.GetObject("font1"), Byte())
            End Get
        End Property

        Friend ReadOnly Property ui_items() As Byte()
            Get
                Return CType(ResourceManager.GetObject("ui_items"), Byte())
            End Get
        End Property
    End Module
End Namespace
