Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Res_Regelstrecke
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NORROVIO.Res_Regelstrecke", GetType(Res_Regelstrecke).Assembly)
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
        
        Friend Shared ReadOnly Property CadDaten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CadDaten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DreiecksBetrieb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DreiecksBetrieb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Getriebetabelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Getriebetabelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GetriebeUndefiniert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GetriebeUndefiniert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GetriebeZuruecksetzen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GetriebeZuruecksetzen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hintergrund_Linie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hintergrund_Linie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_AllgemeineLast() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_AllgemeineLast", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Drehtisch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Drehtisch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Fahrantrieb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Fahrantrieb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Förderband() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Förderband", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Kontaktwickler() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Kontaktwickler", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Kontaktwickler_Spule() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Kontaktwickler_Spule", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_MotorTraceImport() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_MotorTraceImport", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Riemen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Riemen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_RitzelZahnstange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_RitzelZahnstange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Schubkurbel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Schubkurbel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Spindel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Spindel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Zentrumswickler() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Zentrumswickler", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Last_Zentrumswickler_Spule() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Last_Zentrumswickler_Spule", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lastfall_1_3Regel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lastfall_1_3Regel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lastfall_komplexe_Lasteingabe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lastfall_komplexe_Lasteingabe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lastfall_konst_Geschwindigkeit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lastfall_konst_Geschwindigkeit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lastfall_Reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lastfall_Reset", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MessuhrAktiv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MessuhrAktiv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MessuhrInaktiv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MessuhrInaktiv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Motor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Motorentabelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Motorentabelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotorUndefiniert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MotorUndefiniert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotorZuruecksetzen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MotorZuruecksetzen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Op8Sonderabtriebswelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Op8Sonderabtriebswelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Op8SonderabtriebswelleZeichnung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Op8SonderabtriebswelleZeichnung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property pdf() As String
            Get
                Return ResourceManager.GetString("pdf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property plus() As String
            Get
                Return ResourceManager.GetString("plus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadButton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RadButton", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_DurchgehendeWelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_DurchgehendeWelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Eingabe_DurchgehendeWelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Eingabe_DurchgehendeWelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Eingabe_Riemenstufe_M1_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Eingabe_Riemenstufe_M1_M2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Eingabe_Stirnradstufe_M1_M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Eingabe_Stirnradstufe_M1_M2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Eingabe_Wellenkupplung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Eingabe_Wellenkupplung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Kupplung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Kupplung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Riemenstufe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Riemenstufe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verbindungselement_Stirnradstufe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verbindungselement_Stirnradstufe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verlustleistung_Getriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Verlustleistung_Getriebe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Woehlerkurve_Getriebe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Woehlerkurve_Getriebe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
