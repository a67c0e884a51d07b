Namespace My.Resources

    'Stark typisierte Ressourcen des Projekts (My.Resources)
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("IxvaZa.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Pfeil_links() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pfeil_links", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pfeil_oben() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pfeil_oben", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pfeil_rechts() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pfeil_rechts", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pfeil_unten() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pfeil_unten", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pflanze1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pflanze1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pflanze2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pflanze2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pflanze3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pflanze3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
