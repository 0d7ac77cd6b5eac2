Namespace My.Resources

    ' Blank placeholder art (Resources\*.png) under the names the forms use.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("gcaltoolkit.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property background() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("background"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property window14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("window14"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gcaltoolkitBG2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gcaltoolkitBG2"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
