' These classes are serializable model data, each with conversions between schema versions. V3
' classes turn themselves into their V4 counterparts through ToV4. Every measurement goes through
' TechnischerWert.ToV4, so a number and its unit ID move together. VerbindungsElementTypBase lets
' callers convert any connection element polymorphically. The V4 part holds a versioned entity
' base and a file wrapper for a complex load. It also has a body record that copies itself to and
' from a calculator library entity and converts up to V4_1.
Namespace V3.Regelstrecke.Sonderwelle
''' <summary>
''' Sonderwelle Regelstrecke
''' </summary>


Public Class clsSonderAbtriebswelle
    ''' <summary>
    ''' Written to the V4 Aktiv flag unchanged.
    ''' </summary>
    Public Property IsAktiv As Boolean
    'Allgemein
    Public Property L3 As TechnischerWert
    Public Property L4 As TechnischerWert
    Public Property L5 As TechnischerWert
    Public Property L6 As TechnischerWert

    Public Property D3 As TechnischerWert
    Public Property D4 As TechnischerWert

    Public Property R As TechnischerWert
    Public Property B As TechnischerWert
    Public Property Werkstoff As String

    ''' <summary>
    ''' Copies the fields one to one into a new V4 object. Werkstoff is passed through as is and may
    ''' be Nothing, but all eight measurements must be set.
    ''' </summary>
    Public Function ToV4() As V4.Regelstrecke.SonderAbtriebswelle
        Return New NORROVIO.Serialization.V4.Regelstrecke.SonderAbtriebswelle With {
            .Aktiv = Me.IsAktiv,
            .L3 = Me.L3.ToV4(),
            .L4 = Me.L4.ToV4(),
            .L5 = Me.L5.ToV4(),
            .L6 = Me.L6.ToV4(),
            .D3 = Me.D3.ToV4(),
            .D4 = Me.D4.ToV4(),
            .R = Me.R.ToV4(),
            .B = Me.B.ToV4(),
            .Werkstoff = Me.Werkstoff
        }
    End Function

End Class

''' <summary>
''' Wrapper whose conversion is delegated entirely to the contained clsSonderAbtriebswelle.
''' </summary>
Public Class Sonderwelle
    Public Property clsSonderAbtriebswelle As clsSonderAbtriebswelle
    Public Function ToV4() As Serialization.V4.Regelstrecke.SonderAbtriebswelle
        ' Requires clsSonderAbtriebswelle to be assigned before the call, since it is dereferenced
        ' directly.
        Return Me.clsSonderAbtriebswelle.ToV4()
    End Function
End Class
End Namespace

Namespace V3.Regelstrecke
''' <summary>
''' A number paired with an optional unit; the V4 form keeps only the unit's EinheitenID.
''' </summary>
Public Class TechnischerWert
    Public Property Wert As Double
    Public Property Einheit As Einheit

    ''' <summary>
    ''' The parameterless constructor is what XmlSerializer uses to create the object before filling
    ''' its properties.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Sub New(value As Double)
        ' Chains with a Nothing unit, so New TechnischerWert(2.5) converts to Wert 2.5 with
        ' EinheitenID 0.
        Me.New(value, Nothing)
    End Sub
    Public Sub New(value As Double, einheit As Einheit)
        Me.Wert = value
        Me.Einheit = einheit
    End Sub

    ''' <summary>
    ''' If Einheit is Nothing, EinheitenID becomes 0 and the number is kept without a unit.
    ''' Every ToV4 mapping here calls this on each property without a null check, so a missing
    ''' TechnischerWert throws NullReferenceException.
    ''' </summary>
    Public Function ToV4() As Serialization.V4.Regelstrecke.TechnischerWert
        Return New NORROVIO.Serialization.V4.Regelstrecke.TechnischerWert With {
            .Wert = Me.Wert,
            .EinheitenID = If(Me.Einheit?.EinheitenID, 0S)
            }
    End Function

    ''' <summary>
    ''' Gives the same Wert and EinheitenID as ToV4 and adds the caller's checked flag unchanged.
    ''' </summary>
    Public Function ToV4WithCheckState(checked As Boolean) As Serialization.V4.Regelstrecke.TechnischerWertMitCheckstate
        Return New NORROVIO.Serialization.V4.Regelstrecke.TechnischerWertMitCheckstate With {
            .Wert = Me.Wert,
            .EinheitenID = If(Me.Einheit?.EinheitenID, 0S),
            .Checked = checked
            }
    End Function
End Class
End Namespace

Namespace V3.Regelstrecke.Umgebung
''' <summary>
''' Only holds the conditions and has no conversion of its own; callers convert Umgebungsbedingungen
''' directly.
''' </summary>
Public Class Umgebung

    Public Property Umgebungsbedingungen As Umgebungsbedingungen

End Class

Public Class Umgebungsbedingungen
    Public Property TW_Umgebungs_TUmgebung As TechnischerWert
    Public Property TW_Umgebungs_TGetriebe As TechnischerWert
    Public Property TW_Umgebungs_TStart As TechnischerWert
    Public Property TW_Umgebungs_Hoehe As TechnischerWert

    ''' <summary>
    ''' Renames the prefixed V3 fields to descriptive V4 names, for example TW_Umgebungs_Hoehe
    ''' becomes Aufstellhöhe. All four values must be present.
    ''' </summary>
    Public Function ToV4() As V4.Regelstrecke.Umgebungsbedingungen
        Return New Serialization.V4.Regelstrecke.Umgebungsbedingungen With {
            .TemperaturUmgebung = Me.TW_Umgebungs_TUmgebung.ToV4(),
            .TemperaturGetriebe = Me.TW_Umgebungs_TGetriebe.ToV4(),
            .GetriebeStarttemperatur = Me.TW_Umgebungs_TStart.ToV4(),
            .Aufstellhöhe = Me.TW_Umgebungs_Hoehe.ToV4()
        }
    End Function
End Class
End Namespace

Namespace V3.Regelstrecke.VerbindungsElementTypen
Public Class clsDurchgehendeWelle
    Inherits VerbindungsElementTypBase
    Public Property Jk As TechnischerWert
    Public Property C As TechnischerWert

    ''' <summary>
    ''' Returns the concrete DurchgehendeWelle typed as the V4 base class, so callers can treat all
    ''' element kinds alike. Jk becomes the total inertia and C the torsional stiffness.
    ''' </summary>
    Public Overrides Function ToV4() As Serialization.V4.Regelstrecke.Verbindungselement
        Return New NORROVIO.Serialization.V4.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle() With {
            .MassenträgheitGesamtsystem = Me.Jk.ToV4(),
            .Verdrehsteifigkeit = Me.C.ToV4()
        }
    End Function
End Class

Public Class clsRiemenstufe
    Inherits VerbindungsElementTypBase

    Public Property d01 As TechnischerWert
    Public Property d02 As TechnischerWert
    Public Property J1 As TechnischerWert
    Public Property J2 As TechnischerWert
    Public Property c2 As TechnischerWert


    ''' <summary>
    ''' True means the input mode is Fv. The V4 flag stores the opposite, so True here becomes
    ''' WellenbelastungsAuswahl = False.
    ''' </summary>
    Public Property InputFvMode As Boolean
    Public Property Fv As TechnischerWert
    Public Property FT As TechnischerWert
    Public Property Tr As TechnischerWert
    Public Property ni As TechnischerWert
    Public Property s2 As TechnischerWert
    Public Property X2 As TechnischerWert

    ''' <summary>
    ''' FT goes to Wellenbelastung and Fv to Trumkraft. Both are converted whatever InputFvMode
    ''' says, so both must be set even though the flag marks only one as chosen.
    ''' </summary>
    Public Overrides Function ToV4() As Serialization.V4.Regelstrecke.Verbindungselement
        Return New NORROVIO.Serialization.V4.Regelstrecke.VerbindungselementTypen.Riemenstufe() With {
            .TeilkreisRiemenrad1 = Me.d01.ToV4(),
            .TeilkreisRiemenrad2 = Me.d02.ToV4(),
            .MassenträgheitRiemenrad1 = Me.J1.ToV4(),
            .MassenträgheitRiemenrad2 = Me.J2.ToV4(),
            .Torsionssteifigkeit = Me.c2.ToV4(),
            .WellenbelastungsAuswahl = Not Me.InputFvMode,
            .Wellenbelastung = Me.FT.ToV4(),
            .Trumkraft = Me.Fv.ToV4(),
            .Reibmoment = Me.Tr.ToV4(),
            .Wirkungsgrad = Me.ni.ToV4(),
            .Verdrehspiel = Me.s2.ToV4(),
            .AxialerLastangriffspunkt = Me.X2.ToV4()
        }
    End Function
End Class

Public Class clsWellenkupplung
    Inherits VerbindungsElementTypBase
    Public Property Jk As TechnischerWert
    Public Property C As TechnischerWert
    Public Property S As TechnischerWert

    ''' <summary>
    ''' Same inertia and stiffness mapping as the continuous shaft, plus the torsional backlash S.
    ''' </summary>
    Public Overrides Function ToV4() As Serialization.V4.Regelstrecke.Verbindungselement
        Return New Serialization.V4.Regelstrecke.VerbindungselementTypen.Wellenkupplung() With {
            .MassenträgheitGesamtsystem = Me.Jk.ToV4(),
            .Verdrehsteifigkeit = Me.C.ToV4(),
            .Verdrehspiel = Me.S.ToV4()
        }
    End Function
End Class

Public Class clsZahnradstufe
    Inherits VerbindungsElementTypBase

    Public Property d01 As TechnischerWert
    Public Property d02 As TechnischerWert
    Public Property J1 As TechnischerWert
    Public Property J2 As TechnischerWert
    Public Property c2 As TechnischerWert

    Public Property Tr As TechnischerWert
    Public Property ni As TechnischerWert
    Public Property s2 As TechnischerWert
    Public Property X2 As TechnischerWert
    Public Property Beta As TechnischerWert

    ''' <summary>
    ''' A V3 gear stage becomes a V4 Stirnradstufe. Beta becomes the helix angle and the other
    ''' fields follow the belt stage's pattern, with gear names in place of pulley names.
    ''' </summary>
    Public Overrides Function ToV4() As Serialization.V4.Regelstrecke.Verbindungselement
        Return New Serialization.V4.Regelstrecke.VerbindungselementTypen.Stirnradstufe() With {
            .TeilkreisZahnrad1 = Me.d01.ToV4(),
            .TeilkreisZahnrad2 = Me.d02.ToV4(),
            .MassenträgheitZahnrad1 = Me.J1.ToV4(),
            .MassenträgheitZahnrad2 = Me.J2.ToV4(),
            .Torsionssteifigkeit = Me.c2.ToV4(),
            .SchrägungswinkelVerzahnung = Me.Beta.ToV4(),
            .Reibmoment = Me.Tr.ToV4(),
            .Wirkungsgrad = Me.ni.ToV4(),
            .Verdrehspiel = Me.s2.ToV4(),
            .AxialerLastangriffspunkt = Me.X2.ToV4()
        }
    End Function
End Class

''' <summary>
''' XmlSerializer only writes or reads a property typed as this base class for derived types listed
''' here. A new subclass must get its own XmlInclude, or its serialization fails.
''' </summary>
<Xml.Serialization.XmlInclude(GetType(clsDurchgehendeWelle))>
<Xml.Serialization.XmlInclude(GetType(clsWellenkupplung))>
<Xml.Serialization.XmlInclude(GetType(clsRiemenstufe))>
<Xml.Serialization.XmlInclude(GetType(clsZahnradstufe))>
Public MustInherit Class VerbindungsElementTypBase

    ''' <summary>
    ''' Each subclass builds its own V4 element type and returns it through this shared signature.
    ''' </summary>
    Public MustOverride Function ToV4() As V4.Regelstrecke.Verbindungselement
End Class
End Namespace

Namespace V4
Public Class EntityBase
    Inherits UpgradeInfoBase

    ''' <summary>
    ''' Fixed at 4 for every V4 entity and reported through the UpgradeInfoBase contract.
    ''' </summary>
    Public Overrides ReadOnly Property ModelVersion As Double
        Get
            Return 4
        End Get
    End Property

End Class
End Namespace

Namespace V4.KomplexeLast
Public Class NORROVIOData
    Inherits NorrovioFile

    Public Sub New()
        ' Chains with Nothing, so a deserialized or default instance has no KomplexeLast until the
        ' property is assigned.
        Me.New(Nothing)
    End Sub
    Public Sub New(komplexeLast As Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
        Me.KomplexeLast = komplexeLast
    End Sub

    Public Overrides ReadOnly Property FileExtension As String
        Get
            ' Returned without a leading dot.
            Return "lpdx"
        End Get
    End Property

    Public Property KomplexeLast As Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast

End Class
End Namespace

Namespace V4.MassentraegheitsRechner
''' <summary>
''' Flat, serializable copy of one body for the moment-of-inertia calculator. The material is stored
''' only as its enum ID.
''' </summary>
Public Class Einzelkoerper
    Public Property Koerper As KoerperForm
    Public Property MaterialID As NORROVIO.DriveControl.Rechner.Mtr.Enums.Material
    Public Property Beschreibung As String
    Public Property Achsenabstand As Double
    Public Property Dichte As Double
    Public Property Traegheit As Double
    Public Property Masse As Double
    Public Property Vorzeichen As NORROVIO.DriveControl.Rechner.Mtr.Enums.Vorzeichen
    Public Property Anzahl As Integer
    Public Property RaeumlicheVerteilung As NORROVIO.DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung
    Public Property StartWinkelAlpha As Double
    Public Property VerteilungsWinkelDelta As Double
    Public Property AbweichenderSchwerpunkt As Double


    ''' <summary>
    ''' Fills this object from a library entity. libEntitaet.Material must be set because its
    ''' MaterialID is read directly. AbweichendeDichte is stored as Dichte, and
    ''' AbweichenderStartpunkt as AbweichenderSchwerpunkt.
    ''' </summary>
    Public Sub AusEntitaetEinlesen(libEntitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper)

        Koerper = KoerperForm.AusEntitaetEinlesen(libEntitaet.Koerper)
        MaterialID = libEntitaet.Material.MaterialID
        Beschreibung = libEntitaet.Beschreibung
        Achsenabstand = libEntitaet.AchsenAbstand
        Dichte = libEntitaet.AbweichendeDichte
        Traegheit = libEntitaet.Traegheit
        Masse = libEntitaet.Masse
        Vorzeichen = libEntitaet.Vorzeichen
        Anzahl = libEntitaet.Anzahl
        RaeumlicheVerteilung = libEntitaet.RaeumlicheVerteilung
        StartWinkelAlpha = libEntitaet.StartWinkelAlpha
        VerteilungsWinkelDelta = libEntitaet.VerteilungsWinkelDelta
        AbweichenderSchwerpunkt = libEntitaet.AbweichenderStartpunkt

    End Sub

    ''' <summary>
    ''' Does the reverse mapping of AusEntitaetEinlesen. The material object is looked up again from
    ''' MaterialID through MaterialProvider.Finde. Koerperform is set from Koerper.FormTyp, so
    ''' Koerper must not be Nothing here.
    ''' </summary>
    Public Function InEntitaetLaden() As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper
        Return New NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper With {
            .Koerper = Koerper.InEntitaetLaden(),
            .Material = NORROVIO.Lib.Rechner.Mtr.MaterialProvider.Finde(MaterialID),
            .Beschreibung = Beschreibung,
            .AchsenAbstand = Achsenabstand,
            .AbweichendeDichte = Dichte,
            .Traegheit = Traegheit,
            .Masse = Masse,
            .Vorzeichen = Vorzeichen,
            .Anzahl = Anzahl,
            .RaeumlicheVerteilung = RaeumlicheVerteilung,
            .StartWinkelAlpha = StartWinkelAlpha,
            .VerteilungsWinkelDelta = VerteilungsWinkelDelta,
            .Koerperform = Koerper.FormTyp,
            .AbweichenderStartpunkt = AbweichenderSchwerpunkt
        }
    End Function
    ''' <summary>
    ''' Unlike InEntitaetLaden, this accepts a missing Koerper: the null-conditional call passes
    ''' Nothing on. The other fields are copied unchanged.
    ''' </summary>
    Public Function ToV4_1() As Serialization.V4_1.MassentraegheitsRechner.Einzelkoerper
        Return New Serialization.V4_1.MassentraegheitsRechner.Einzelkoerper With {
            .Koerper = Me.Koerper?.ToV4_1(),
            .MaterialID = Me.MaterialID,
            .Beschreibung = Me.Beschreibung,
            .Achsenabstand = Me.Achsenabstand,
            .Dichte = Me.Dichte,
            .Traegheit = Me.Traegheit,
            .Masse = Me.Masse,
            .Vorzeichen = Me.Vorzeichen,
            .Anzahl = Me.Anzahl,
            .RaeumlicheVerteilung = Me.RaeumlicheVerteilung,
            .StartWinkelAlpha = Me.StartWinkelAlpha,
            .VerteilungsWinkelDelta = Me.VerteilungsWinkelDelta,
            .AbweichenderSchwerpunkt = Me.AbweichenderSchwerpunkt
        }
    End Function
End Class

End Namespace
