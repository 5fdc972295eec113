Namespace My.Resources

    ''' <summary>
    ''' The installer's images: the vendors' logos (mpIxvorix, mp1) and the step marks
    ''' (instal21 to do, instal3 under way, instal11 done), read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("instalador.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property mpIxvorix() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mpIxvorix"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mp1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mp1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property instal21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("instal21"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property instal3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("instal3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property instal11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("instal11"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ayuda_en_linea() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ayuda_en_linea"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("db1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mpTV() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mpTV"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mpDB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mpDB"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mpECE() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mpECE"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
