'------------------------------------------------------------------------------
' Zugriff auf die eingebetteten Ressourcen aus My Project/Resources.resx
' (Manifestname Calleza.Resources.resources). Byte()- und String-Einträge verweisen auf Dateien
' in Resources/; die Bilder liegen dort als PNG-Bytes und werden hier zu Bitmaps.
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Calleza.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        'Intel-HEX-Text der Steuerungsfirmware
        Friend ReadOnly Property Firmware() As String
            Get
                Return ResourceManager.GetString("Firmware", resourceCulture)
            End Get
        End Property

        'Gewindetabelle: Kopfzeile, dann eine Zeile je Gewinde mit ;-Spalten
        Friend ReadOnly Property Gewinde() As String
            Get
                Return ResourceManager.GetString("Gewinde", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property pp_Calleza() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pp_Calleza", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property pp_Calleza_de() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pp_Calleza_de", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property pp_Calleza_en() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pp_Calleza_en", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property pp_Default_de() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pp_Default_de", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property pp_Default_en() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pp_Default_en", resourceCulture), Byte())
            End Get
        End Property

        'Bild des Handbedienfelds (PNG)
        Friend ReadOnly Property richtungen() As Global.System.Drawing.Bitmap
            Get
                Dim bytes As Byte() = CType(ResourceManager.GetObject("richtungen", resourceCulture), Byte())
                Return New Global.System.Drawing.Bitmap(New Global.System.IO.MemoryStream(bytes))
            End Get
        End Property

        'Maske des Handbedienfelds: Rot = Richtung, Blau = Geschwindigkeitsstufe, 255 = keine
        Friend ReadOnly Property richtungen_maske() As Global.System.Drawing.Bitmap
            Get
                Dim bytes As Byte() = CType(ResourceManager.GetObject("richtungen_maske", resourceCulture), Byte())
                Return New Global.System.Drawing.Bitmap(New Global.System.IO.MemoryStream(bytes))
            End Get
        End Property

    End Module

End Namespace
