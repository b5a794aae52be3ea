Namespace My.Resources

    ' The images that Form1.designer.vb shows on its arrow buttons and between its lists.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private ReadOnly ResourceManager As New Global.System.Resources.ResourceManager("NDSGBA_Cheat_Maker.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArrowDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArrowDown"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArrowUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ArrowUp"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
