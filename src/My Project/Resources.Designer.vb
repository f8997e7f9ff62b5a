'------------------------------------------------------------------------------
' My.Resources: the images in Resources.resx (blank placeholders).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TORDAREX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrowleft() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrowleft"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrowright() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrowright"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property whiteCross() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("whiteCross"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property whiteExclaim() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("whiteExclaim"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WhiteQuestion() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WhiteQuestion"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WhiteTick() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WhiteTick"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
