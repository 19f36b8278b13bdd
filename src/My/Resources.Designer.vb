Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images in My\Resources.resx, read through the program's own resource manager.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DModeller.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property hel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NewQuery() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NewQuery"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
