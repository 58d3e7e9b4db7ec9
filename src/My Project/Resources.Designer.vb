' Hand-kept: the strongly typed My.Resources for My Project\Resources.resx.
Namespace My.Resources

    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("MemoMail.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property butbarB3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("butbarB3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property white() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("white"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
