Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Class Res_ScreenTips

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_ScreenTips", GetType(Res_ScreenTips).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Axialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Axialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Axialkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Axialkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Massentraegheitsmoment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Massentraegheitsmoment", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Prozessmoment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Prozessmoment", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property AllgemeinerLastfall_Radialkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllgemeinerLastfall_Radialkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Ersatzradius() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Ersatzradius", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Gesamtmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Gesamtmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Massentraegheit_Gesamtsystem() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Massentraegheit_Gesamtsystem", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Prozessmoment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Prozessmoment", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Drehtisch_Startwinkel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drehtisch_Startwinkel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Anzahl_angetriebene_Raeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Anzahl_angetriebene_Raeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Anzahl_getriebene_Raeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Anzahl_getriebene_Raeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Ausgleichsmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Ausgleichsmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Durchmesser_Antriebsraeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Durchmesser_Antriebsraeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Durchmesser_getriebene_Raeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Durchmesser_getriebene_Raeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Haftreibung_am_Rad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Haftreibung_am_Rad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Masse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Masse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Massen_Farhrzeug() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Massen_Farhrzeug", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Massentraegheit_Antriebsraeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Massentraegheit_Antriebsraeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Massentraegheit_getriebene_Raeder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Massentraegheit_getriebene_Raeder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Prozesskraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Prozesskraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Fahrantrieb_Rollwiderstand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fahrantrieb_Rollwiderstand", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Ausgleichsmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Ausgleichsmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Durchmesser_Spannrolle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Durchmesser_Spannrolle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Durchmesser_Trommel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Durchmesser_Trommel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Masse_Band() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Masse_Band", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Masse_der_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Masse_der_Last", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Massentraegheit_Anbauteile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Massentraegheit_Anbauteile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Massentraegheit_Spannrolle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Massentraegheit_Spannrolle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Massentraegheit_Trommel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Massentraegheit_Trommel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Vorspannkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Vorspannkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Förderband_Zusaetzliche_Prozesskraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Förderband_Zusaetzliche_Prozesskraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Keilwinkel_Epsilon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Keilwinkel_Epsilon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Bahnbreite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Bahnbreite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Durchmesser_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Durchmesser_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Durchmesser_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Durchmesser_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Kerndurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Kerndurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Masse_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Masse_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Masse_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Masse_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Massentraegheit_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Massentraegheit_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Massentraegheit_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Massentraegheit_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Massentraegheit_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Massentraegheit_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Materialdicke() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Materialdicke", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Startdurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Startdurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Vorgabe_Enddurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Vorgabe_Enddurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Zugkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Zugkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Band_Zugkraftreduzierung_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Band_Zugkraftreduzierung_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Bahnbreite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Bahnbreite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Durchmesser_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Durchmesser_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Durchmesser_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Durchmesser_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Kerndurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Kerndurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Masse_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Masse_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Masse_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Masse_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Massentraegheit_Antriebswalze() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Massentraegheit_Antriebswalze", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Massentraegheit_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Massentraegheit_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Massentraegheit_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Massentraegheit_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Materialdicke() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Materialdicke", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Startdurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Startdurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Vorgabe_Enddurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Vorgabe_Enddurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Zugkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Zugkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Kontaktwickler_Spule_Zugkraftreduzierung_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontaktwickler_Spule_Zugkraftreduzierung_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_D60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_D60", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_D61() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_D61", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_D65() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_D65", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_F() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_F", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_H() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_H", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_L60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_L60", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Motor_Geometrie_L61() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor_Geometrie_L61", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MotorTraceImport_Interpoliert_Kurve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MotorTraceImport_Interpoliert_Kurve", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MotorTraceImport_Original_Kurve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MotorTraceImport_Original_Kurve", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Durchmesser_Scheibe1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Durchmesser_Scheibe1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Durchmesser_Scheibe2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Durchmesser_Scheibe2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Durchmesser_Spannrolle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Durchmesser_Spannrolle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Massentraegheit_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Massentraegheit_Last", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Massentraegheit_Scheibe1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Massentraegheit_Scheibe1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Massentraegheit_Scheibe2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Massentraegheit_Scheibe2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Massentraegheit_Spannrolle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Massentraegheit_Spannrolle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_TP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_TP", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemen_Vorspannkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemen_Vorspannkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Massentraegheit_M1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Massentraegheit_M1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Massentraegheit_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Massentraegheit_M2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Teilkreis_M1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Teilkreis_M1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Teilkreis_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Teilkreis_M2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Trumkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Trumkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Riemenstufe_Vorspannkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Riemenstufe_Vorspannkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ritzeltyp_PK1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ritzeltyp_PK1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ritzeltyp_PM1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ritzeltyp_PM1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ritzeltyp_PM2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ritzeltyp_PM2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Ausgleichskraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Ausgleichskraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Ausgleichsmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Ausgleichsmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Gesamtmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Gesamtmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Neigungswinkel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Neigungswinkel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Prozesskraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Prozesskraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Schraegungswinkel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Schraegungswinkel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RitzelZahnstange_Teilkreisdurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RitzelZahnstange_Teilkreisdurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Abstand_Ausgleichsmasse_zum_Kurbeldrehpunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Abstand_Ausgleichsmasse_zum_Kurbeldrehpunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Ausgleichsmasse_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Ausgleichsmasse_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Laenge_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Laenge_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Laenge_Schubstange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Laenge_Schubstange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Masse_der_Last_Schubkurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Masse_der_Last_Schubkurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Masse_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Masse_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Masse_Schubstange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Masse_Schubstange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Massentraegheit_Ausgleichsmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Massentraegheit_Ausgleichsmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Massentraegheit_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Massentraegheit_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Massentraegheit_Schubstange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Massentraegheit_Schubstange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Maximale_Position_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Maximale_Position_Last", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Minimale_Position_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Minimale_Position_Last", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Neigung_Schubkurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Neigung_Schubkurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Offset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Offset", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Schubkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Schubkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Schwerpunkt_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Schwerpunkt_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Schwerpunkt_Schubstange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Schwerpunkt_Schubstange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Startposition_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Startposition_Last", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Startwinkel_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Startwinkel_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Schubkurbel_Winkel_Ausgleichsmasse_zur_Kurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schubkurbel_Winkel_Ausgleichsmasse_zur_Kurbel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Ausgleichsmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Ausgleichsmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Durchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Durchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Gesamtmasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Gesamtmasse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Gesamtmasse_Tisch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Gesamtmasse_Tisch", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Massentraegheit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Massentraegheit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Neigungswinkel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Neigungswinkel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Prozesskraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Prozesskraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Spindel_Steigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spindel_Steigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Steigungsrechner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Steigungsrechner", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Stirnradstufe_Massentraegheit_M1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stirnradstufe_Massentraegheit_M1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Stirnradstufe_Massentraegheit_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stirnradstufe_Massentraegheit_M2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Stirnradstufe_Teilkreis_M1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stirnradstufe_Teilkreis_M1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Stirnradstufe_Teilkreis_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stirnradstufe_Teilkreis_M2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Bahnbreite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Bahnbreite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Durchmesser_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Durchmesser_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Kerndurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Kerndurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Masse_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Masse_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Massentraegheit_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Massentraegheit_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Massentraegheit_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Massentraegheit_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Materialdicke() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Materialdicke", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Radialer_Lastangriffspunkt_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Radialer_Lastangriffspunkt_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Startdurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Startdurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Vorgabe_Enddurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Vorgabe_Enddurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Zugkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Zugkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Band_Zugkraftreduzierung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Band_Zugkraftreduzierung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Bahnbreite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Bahnbreite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Durchmesser_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Durchmesser_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Kerndurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Kerndurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Masse_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Masse_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Massentraegheit_Transportrollen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Massentraegheit_Transportrollen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Massentraegheit_Wickelkern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Massentraegheit_Wickelkern", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Materialdicke() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Materialdicke", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Neigung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Neigung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Radialer_Lastangriffspunkt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Radialer_Lastangriffspunkt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Startdurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Startdurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Vorgabe_Enddurchmesser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Vorgabe_Enddurchmesser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Zugkraft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Zugkraft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Zentrumswickler_Spule_Zugkraftreduzierung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zentrumswickler_Spule_Zugkraftreduzierung", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
