Namespace My.Resources

    ' Stark typisierte Ressourcen aus My Project/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("RenvaRel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ok() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner_desktop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner_desktop"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner_dokumente() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner_dokumente"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner_downloads() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner_downloads"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ordner_suche() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ordner_suche"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
