Namespace My.Resources

    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Res_Dokumentation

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_Dokumentation", GetType(Res_Dokumentation).Assembly)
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
        Friend Shared ReadOnly Property App_Allgemein_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Allgemein_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Allgemein_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Allgemein_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Allgemein_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Allgemein_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Drehtisch_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Drehtisch_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Drehtisch_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Drehtisch_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Drehtisch_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Drehtisch_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Fahrantrieb_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Fahrantrieb_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Fahrantrieb_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Fahrantrieb_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Fahrantrieb_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Fahrantrieb_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Förderband_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Förderband_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Förderband_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Förderband_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Förderband_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Förderband_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Kontaktwickler_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Kontaktwickler_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Kontaktwickler_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Kontaktwickler_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Kontaktwickler_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Kontaktwickler_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Riemen_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Riemen_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Riemen_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Riemen_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Riemen_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Riemen_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_RitzelZahnstange_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_RitzelZahnstange_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_RitzelZahnstange_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_RitzelZahnstange_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_RitzelZahnstange_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_RitzelZahnstange_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Schubkurbel_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Schubkurbel_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Schubkurbel_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Schubkurbel_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Schubkurbel_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Schubkurbel_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Spindel_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Spindel_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Spindel_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Spindel_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Spindel_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Spindel_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Zentrumswickler_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Zentrumswickler_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Zentrumswickler_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Zentrumswickler_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property App_Zentrumswickler_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Zentrumswickler_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DurchgehendeWelle_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DurchgehendeWelle_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DurchgehendeWelle_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DurchgehendeWelle_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Messuhr_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Messuhr_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property NORROVIO_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NORROVIO_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fensania_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fensania_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property NGV_Rad_250_ohne_Schatten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NGV_Rad_250_ohne_Schatten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RegelstreckeBasis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RegelstreckeBasis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RegelstreckeBasis___Kopie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RegelstreckeBasis___Kopie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_HLAE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_HLAE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_HLAE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_HLAE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_HLAE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_HLAE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDF_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDF_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDF_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDF_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDF_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDF_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDFC_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDFC_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDFC_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDFC_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NDFC_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NDFC_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NGV_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NGV_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NGV_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NGV_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_NGV_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_NGV_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PFHE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PFHE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PFHE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PFHE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PFHE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PFHE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLA_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLA_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLA_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLA_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLA_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLA_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLB_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLB_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLB_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLB_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLB_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLB_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLFN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLFN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLHE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLHE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLHE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLHE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLHE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLHE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPA_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPA_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPA_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPA_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPA_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPA_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLPE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLPE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLQE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLQE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLQE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLQE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PLQE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PLQE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSBN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSBN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSBN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSBN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSBN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSBN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSFN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSFN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSFN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSFN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSFN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSFN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_PSN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_PSN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WGN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WGN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WGN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WGN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WGN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WGN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLFE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLFE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLFE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLFE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLFE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLFE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLHE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLHE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLHE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLHE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLHE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLHE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLPE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLPE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLPE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLPE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLPE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLPE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLQE_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLQE_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLQE_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLQE_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPLQE_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPLQE_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPSFN_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPSFN_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPSFN_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPSFN_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Serie_WPSFN_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Serie_WPSFN_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Titelgrafik_oben() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Titelgrafik_oben", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Titelgrafik_unten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Titelgrafik_unten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ueber_Kupplung_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ueber_Kupplung_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ueber_Riemenstufe_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ueber_Riemenstufe_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ueber_Zahnradstufe_Ergebnis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ueber_Zahnradstufe_Ergebnis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Wellenkupplung_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wellenkupplung_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Wellenkupplung_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wellenkupplung_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zahnradstufe_aktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zahnradstufe_aktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zahnradstufe_deaktiviert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zahnradstufe_deaktiviert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
