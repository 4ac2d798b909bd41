Namespace My.Resources
    ''' <summary>The program's images and messages, from My Project/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private ReadOnly Manager As New Global.System.Resources.ResourceManager("modComunicacion.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property actualizar As Bitmap
            Get
                Return CType(Manager.GetObject("actualizar"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add As Bitmap
            Get
                Return CType(Manager.GetObject("add"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property borrar As Bitmap
            Get
                Return CType(Manager.GetObject("borrar"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buscar As Bitmap
            Get
                Return CType(Manager.GetObject("buscar"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross As Bitmap
            Get
                Return CType(Manager.GetObject("cross"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk As Bitmap
            Get
                Return CType(Manager.GetObject("disk"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modif As Bitmap
            Get
                Return CType(Manager.GetObject("modif"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tilde_negra As Bitmap
            Get
                Return CType(Manager.GetObject("tilde_negra"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EXITO_GUARDAR As String
            Get
                Return Manager.GetString("EXITO_GUARDAR")
            End Get
        End Property

        Friend ReadOnly Property ERROR_GUARDAR As String
            Get
                Return Manager.GetString("ERROR_GUARDAR")
            End Get
        End Property
    End Module
End Namespace
