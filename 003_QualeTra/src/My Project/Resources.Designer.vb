Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("QualeTra.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ELNERO_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ELNERO_logo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ELNERO_Color_01_pic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ELNERO_Color_01_pic"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
