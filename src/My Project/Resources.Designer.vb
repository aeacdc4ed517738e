Namespace My.Resources

    ''' <summary>
    ''' The images of My Project's Resources.resx, read through one resource manager.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BelneDor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CalriDexSkalaFolie() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CalriDexSkalaFolie"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
