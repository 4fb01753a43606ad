Namespace My.Resources
    ' The images of My Project/Resources.resx (blank placeholders in Resources/: the art is missing).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Controle.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property fechamento_caixa() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fechamento_caixa"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property agregar_nuevo_documento_de_archivo_mas_icono_6249_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("agregar_nuevo_documento_de_archivo_mas_icono_6249_48"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
