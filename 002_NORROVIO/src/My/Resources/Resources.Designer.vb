Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Res_Produktfilter
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_Produktfilter", GetType(Res_Produktfilter).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_AbtriebswellePassfeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_AbtriebswellePassfeder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_FlanschHohlwelle_Passstiftbohrung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_FlanschHohlwelle_Passstiftbohrung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_Flanschwelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_Flanschwelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_GlatteAbtriebswelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_GlatteAbtriebswelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_Hohlwelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_Hohlwelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property OP_AbW_VerzahnteAbtriebswelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OP_AbW_VerzahnteAbtriebswelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schutzart_IP54() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schutzart_IP54", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schutzart_IP65() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schutzart_IP65", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schutzart_IP69K() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schutzart_IP69K", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_HLAE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_HLAE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDFC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDFC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NGV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NGV", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NGV_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NGV_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PFHE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PFHE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PFHE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PFHE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLCE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLCE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLCE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLCE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLHE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLHE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLHE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLHE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLQE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLQE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLQE_MDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLQE_MDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSBN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSBN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSFN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSFN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WGN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WGN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLFE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLFE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLHE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLHE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLPE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLPE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLQE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLQE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPSFN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPSFN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Typ_Koaxialgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Typ_Koaxialgetriebe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Typ_Winkelgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Typ_Winkelgetriebe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Res_Rechner
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_Rechner", GetType(Res_Rechner).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BerechneBeta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BerechneBeta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Anschraubplatte() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Anschraubplatte", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Anschraubplatte_Flansch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Anschraubplatte_Flansch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Halbe_Wellenlaenge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Halbe_Wellenlaenge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Halbe_Wellenlaenge_Flansch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Halbe_Wellenlaenge_Flansch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Resultierende_Kraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Resultierende_Kraft", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kraftrechner_Resultierende_Kraft_Flansch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kraftrechner_Resultierende_Kraft_Flansch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MassentraegheitsRechner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MassentraegheitsRechner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Abstandswinkel_delta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Abstandswinkel_delta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Allgemeine_Traegheit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Allgemeine_Traegheit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Anzahl_Objekte() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Anzahl_Objekte", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Kegel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Kegel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Kugel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Kugel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Quader() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Quader", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Startwinkel_alpha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Startwinkel_alpha", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Zylinder_horizontal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Zylinder_horizontal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MTR_Zylinder_vertikal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MTR_Zylinder_vertikal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Positionsrechner_Positionsgenauigkeit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Positionsrechner_Positionsgenauigkeit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Steigungsrechner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Steigungsrechner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TeilungsRechner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TeilungsRechner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ZentripetalRechner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZentripetalRechner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
