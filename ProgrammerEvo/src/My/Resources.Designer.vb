Option Strict On
Option Explicit On

Namespace My.Resources

    'Le immagini sono nel .resx come byte (PNG): il build le incorpora senza serializzatori aggiuntivi.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ProgrammerEvo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private Function Immagine(ByVal nome As String) As Global.System.Drawing.Bitmap
            Dim dati As Byte() = CType(ResourceManager.GetObject(nome, resourceCulture), Byte())
            Return New Global.System.Drawing.Bitmap(New Global.System.IO.MemoryStream(dati))
        End Function

        Friend ReadOnly Property Anteprima() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Anteprima")
            End Get
        End Property

        Friend ReadOnly Property Apri() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Apri")
            End Get
        End Property

        Friend ReadOnly Property DnLoad() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("DnLoad")
            End Get
        End Property

        Friend ReadOnly Property Nuovo() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Nuovo")
            End Get
        End Property

        Friend ReadOnly Property Repository() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Repository")
            End Get
        End Property

        Friend ReadOnly Property Salva() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Salva")
            End Get
        End Property

        Friend ReadOnly Property Stampa() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Stampa")
            End Get
        End Property

        Friend ReadOnly Property UpLoad() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("UpLoad")
            End Get
        End Property

        Friend ReadOnly Property VisDettagli() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("VisDettagli")
            End Get
        End Property

        Friend ReadOnly Property VisElenco() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("VisElenco")
            End Get
        End Property

        Friend ReadOnly Property VisGrandi() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("VisGrandi")
            End Get
        End Property

        Friend ReadOnly Property VisPiccole() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("VisPiccole")
            End Get
        End Property

        Friend ReadOnly Property Wizard() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("Wizard")
            End Get
        End Property

        Friend ReadOnly Property bmp118() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("bmp118")
            End Get
        End Property

        Friend ReadOnly Property connected() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("connected")
            End Get
        End Property

        Friend ReadOnly Property led_connected() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("led_connected")
            End Get
        End Property

        Friend ReadOnly Property led_error() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("led_error")
            End Get
        End Property

        Friend ReadOnly Property led_notconnected() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("led_notconnected")
            End Get
        End Property

        Friend ReadOnly Property utente() As Global.System.Drawing.Bitmap
            Get
                Return Immagine("utente")
            End Get
        End Property
    End Module
End Namespace
