Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources

Namespace My.Resources

  '''<summary>
  '''  A strongly-typed resource class, for looking up localized strings, etc.
  '''</summary>
  <GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),
   DebuggerNonUserCodeAttribute()>
  Friend Class Res_Ribbon

    Private Shared resourceMan As ResourceManager

    Private Shared resourceCulture As CultureInfo

    Friend Sub New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Friend Shared ReadOnly Property ResourceManager() As ResourceManager
      Get
        If Object.ReferenceEquals(resourceMan, Nothing) Then
          Dim temp As ResourceManager = New ResourceManager("NORROVIO.Res_Ribbon", GetType(Res_Ribbon).Assembly)
          resourceMan = temp
        End If
        Return resourceMan
      End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Friend Shared Property Culture() As CultureInfo
      Get
        Return resourceCulture
      End Get
      Set(ByVal value As CultureInfo)
        resourceCulture = value
      End Set
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_AllgemeineLast() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_AllgemeineLast", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Drehtisch() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Drehtisch", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Fahrantrieb() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Fahrantrieb", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Förderband() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Förderband", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Kontaktwickler() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Kontaktwickler", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Riemen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Riemen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_RitzelZahnstange() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_RitzelZahnstange", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Schubkurbel() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Schubkurbel", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Spindel() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Spindel", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Applikationen_Umschalter_Zentrumswickler() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Applikationen_Umschalter_Zentrumswickler", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Backwards_16x() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Backwards_16x", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Beispieldatei() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Beispieldatei", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Dokumentation_Bestellanfrage() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Dokumentation_Bestellanfrage", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Dokumentation_CAD_PDF() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Dokumentation_CAD_PDF", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Dokumentation_RegelstreckeDokumentieren() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Dokumentation_RegelstreckeDokumentieren", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_Allgemein() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_Allgemein", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_Benutzerversion() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_Benutzerversion", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_Eigene_Motoren() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_Eigene_Motoren", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_Einheiten() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_Einheiten", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_FensterZurücksetzen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_FensterZurücksetzen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Einstellungen_Standard_Fenster() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Einstellungen_Standard_Fenster", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Forwards_16x() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Forwards_16x", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Hilfe_Hilfe() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Hilfe_Hilfe", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Hilfe_Info() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Hilfe_Info", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Hilfe_Releaseinformationen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Hilfe_Releaseinformationen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Hilfe_Template() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Hilfe_Template", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Home_16x() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Home_16x", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_DE() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_DE", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_EN() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_EN", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_ES() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_ES", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_FR() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_FR", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_IT() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_IT", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_TR() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_TR", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Laenderflaggen_ZH() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Laenderflaggen_ZH", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Lizenzierung_Formular() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Lizenzierung_Formular", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Lizenzierung_Onlineupdate() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Lizenzierung_Onlineupdate", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Navi_HOME_32x32px() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Navi_HOME_32x32px", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Navi_REFRESH_32x32px() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Navi_REFRESH_32x32px", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Navi_VOR_32x32px() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Navi_VOR_32x32px", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Navi_ZURUECK_32x32px() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Navi_ZURUECK_32x32px", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Fensania_Homepage() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Fensania_Homepage", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Fensania_Katalog() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Fensania_Katalog", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Fensania_Kontakt() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Fensania_Kontakt", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Projekt_Neu() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Projekt_Neu", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Refresh_16x() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Refresh_16x", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Hinzuladen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Hinzuladen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Kommentar() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Kommentar", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Kopieren() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Kopieren", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Neu() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Neu", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Oeffnen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Oeffnen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Programm_Beenden() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Programm_Beenden", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Rueckgaengig() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Rueckgaengig", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Schliessen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Schliessen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Speichern() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Speichern", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Speichern_unter() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Speichern_unter", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Regelstrecke_Wiederherstellen() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Regelstrecke_Wiederherstellen", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property start() As String
      Get
        Return ResourceManager.GetString("start", resourceCulture)
      End Get
    End Property

    Friend Shared ReadOnly Property start_hover() As String
      Get
        Return ResourceManager.GetString("start_hover", resourceCulture)
      End Get
    End Property

    Friend Shared ReadOnly Property StartImage() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("StartImage", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Einheitenrechner() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Einheitenrechner", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Energierechner() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Energierechner", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_JsonExport() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_JsonExport", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Leistungsrechner() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Leistungsrechner", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Massenträgheitsrechner() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Massenträgheitsrechner", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Positioniergenauigkeit() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Positioniergenauigkeit", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Regelstreckenvergleich() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Regelstreckenvergleich", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property Tools_Sonderwellenrechner() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("Tools_Sonderwellenrechner", resourceCulture), Bitmap)
      End Get
    End Property

    Friend Shared ReadOnly Property UnitTest() As Bitmap
      Get
        Return CType(ResourceManager.GetObject("UnitTest", resourceCulture), Bitmap)
      End Get
    End Property

  End Class

End Namespace
