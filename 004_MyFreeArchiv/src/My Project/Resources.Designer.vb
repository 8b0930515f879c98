Namespace My.Resources

    ''' <summary>
    ''' Zugriff auf die Bilder in My Project\Resources.resx (Schaltflächenbilder der Formulare).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MyFreeArchiv.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Find() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Find"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Go_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Go_down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Go_up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Go_up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
