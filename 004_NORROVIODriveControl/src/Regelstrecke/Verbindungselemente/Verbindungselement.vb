' Defines the common base for the four connection element kinds and a factory that builds them
' from VerbindungselementTyp. Each subclass passes its type to the constructor and gets EinbauOrt
' assigned later, starting from NichtEingebaut. Subclasses override the Calc properties, X2 and
' the force and radius transforms wherever their behavior differs from the neutral defaults here.
' Callers obtain instances from the factory or the per-location list, read language codes for type
' and location, and fetch inertia and stiffness through type switches that cast back to the
' concrete class.
Imports PELNOVAN.Tools

Namespace Regelstrecke.Verbindungselemente

''' <summary>
''' Basisklasse für die Verbindungselemente.
''' </summary>
Public MustInherit Class Verbindungselement

    ''' <summary>
    ''' Kraft, die im Verlauf der Transformation durch das Verbindungselement weitergeleitet wird.
    ''' </summary>
    Public Structure VerbindungselementKraft
        ''' <summary>
        ''' Axialkraft in N
        ''' </summary>
        Public Fa As Double
        ''' <summary>
        ''' Radialkraft in N
        ''' </summary>
        Public Fr As Double
    End Structure

    ''' <summary>
    ''' Einbauort dieses Verbindungselementes
    ''' </summary>
    Public Property EinbauOrt() As VerbindungselementEinbauOrt


    ''' <summary>
    ''' Typ dieses Verbindungselements.
    ''' </summary>
    ''' <returns></returns>
    Public Property Typ() As VerbindungselementTyp

    ''' <summary>
    ''' Bezeichnung dieses Verbindungselements.
    ''' </summary>
    ''' <returns></returns>
    Public Property Bezeichnung() As String

    ''' <summary>
    ''' Maps Typ to a language code; an enum value outside the four listed yields an empty string
    ''' rather than an exception.
    ''' </summary>
    Public ReadOnly Property TypeBezeichnung() As String
        Get
            Select Case Typ
                Case VerbindungselementTyp.DurchgehendeWelle
                    Return "norrovio_DurchWelle"
                Case VerbindungselementTyp.Wellenkupplung
                    Return "norrovio_WellenKupp"
                Case VerbindungselementTyp.Zahnradstufe
                    Return "norrovio_Zahnradstufe"
                Case VerbindungselementTyp.Riemenstufe
                    Return "norrovio_Riemenstufe"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Both location code properties require EinbauOrt to be MotorGetriebe or GetriebeLast. An
    ''' element built with the single-argument constructor still has NichtEingebaut and throws
    ''' InvalidOperationException here until its location is assigned.
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode() As String
        Get
            Select Case EinbauOrt
                Case VerbindungselementEinbauOrt.MotorGetriebe
                    Return "norrovio_WBeschrMG"
                Case VerbindungselementEinbauOrt.GetriebeLast
                    Return "norrovio_WBeschrGL"
                Case VerbindungselementEinbauOrt.NichtEingebaut
                    Throw New InvalidOperationException("'Nicht eingebaut' ist kein gültiger Einbauort.")
                Case Else
                    Throw New UnhandledEnumValueException(EinbauOrt)
            End Select
        End Get
    End Property

    Public ReadOnly Property TitelSprachcode() As String
        Get
            Select Case EinbauOrt
                Case VerbindungselementEinbauOrt.MotorGetriebe
                    Return "norrovio_WMotorGetriebe"
                Case VerbindungselementEinbauOrt.GetriebeLast
                    Return "norrovio_WGetriebeLast"
                Case VerbindungselementEinbauOrt.NichtEingebaut
                    Throw New InvalidOperationException("'Nicht eingebaut' ist kein gültiger Einbauort.")
                Case Else
                    Throw New UnhandledEnumValueException(EinbauOrt)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Neutral defaults for elements without a stage: ratio 1, no J1, efficiency 100 and Tr 0.
    ''' Riemenstufe and Zahnradstufe override all of them, while the shaft and the coupling keep
    ''' them.
    ''' </summary>
    Public Overridable ReadOnly Property CalcI() As Double
        Get
            Return 1
        End Get
    End Property

    Public Overridable ReadOnly Property CalcJ1() As Double
        Get
            Return 0
        End Get
    End Property

    Public MustOverride ReadOnly Property CalcJ2() As Double

    Public Overridable ReadOnly Property CalcEta() As Double
        Get
            Return 100
        End Get
    End Property

    Public Overridable ReadOnly Property CalcTr() As Double
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Subclasses either store X2 or pin it to 0 and discard writes.
    ''' </summary>
    Public MustOverride Property X2() As Double

    ''' <summary>
    ''' Returns X2 only when the element offers a radial load point and Nothing otherwise, so
    ''' callers can tell "not applicable" apart from a stored 0. Among the subclasses shown,
    ''' Riemenstufe and Zahnradstufe answer True, and the shaft and the coupling answer False.
    ''' </summary>
    Public ReadOnly Property VerbindungselementA() As Double?
        Get
            If RadialerLastangriffspunktVerfuegbar Then
                Return X2
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public MustOverride ReadOnly Property RessourcenBildnameAnzeige() As String

    Public MustOverride ReadOnly Property RessourcenBildnameEdit() As String


    ''' <summary>
    ''' Any enum value other than the four handled types returns Nothing, so callers must check the
    ''' result.
    ''' </summary>
    Public Shared Function CreateVerbindungsElement(ByVal elementType As VerbindungselementTyp) As Verbindungselement

        Select Case elementType
            Case VerbindungselementTyp.Riemenstufe
                Return New Riemenstufe
            Case VerbindungselementTyp.Wellenkupplung
                Return New Wellenkupplung
            Case VerbindungselementTyp.Zahnradstufe
                Return New Zahnradstufe
            Case VerbindungselementTyp.DurchgehendeWelle
                Return New DurchgehendeWelle
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Builds one fresh instance per handled type, in the order shaft, belt stage, coupling, gear
    ''' stage, each assigned to the given location. Only handled types are iterated, so the factory
    ''' never returns Nothing here.
    ''' </summary>
    Public Shared Function GetVerbindungselementeListe(einbauOrt As VerbindungselementEinbauOrt) As List(Of Verbindungselement)
        Dim mglist As New List(Of Verbindungselement)
        For Each e In {VerbindungselementTyp.DurchgehendeWelle, VerbindungselementTyp.Riemenstufe, VerbindungselementTyp.Wellenkupplung, VerbindungselementTyp.Zahnradstufe}
            Dim item = Verbindungselement.CreateVerbindungsElement(e)
            item.EinbauOrt = einbauOrt
            mglist.Add(item)
        Next
        Return mglist
    End Function

    ''' <summary>
    ''' Every subclass constructor shown goes through this overload, so each new element starts
    ''' unplaced.
    ''' </summary>
    Public Sub New(ByVal typ As VerbindungselementTyp)
        Me.New(typ, VerbindungselementEinbauOrt.NichtEingebaut)
    End Sub

    Public Sub New(ByVal typ As VerbindungselementTyp, einbauOrt As VerbindungselementEinbauOrt)
        Me.Typ = typ
        Me.EinbauOrt = einbauOrt
    End Sub

    Public MustOverride ReadOnly Property RadialerLastangriffspunktVerfuegbar() As Boolean


    Public MustOverride Function Clone() As Verbindungselement

    ''' <summary>
    ''' The default transform passes Fa and Fr through unchanged and ignores the torque. The stage
    ''' elements replace both with values derived from ta and d01, and the coupling zeroes them.
    ''' </summary>
    Public Overridable Function TansformKraefte(ByVal fa As Double, ByVal fr As Double, ByVal ta As Double) As VerbindungselementKraft
        Return New VerbindungselementKraft() With {.Fa = fa, .Fr = fr}
    End Function

    ''' <summary>
    ''' The default keeps the incoming radius; the belt and gear stages return half of d01 instead.
    ''' </summary>
    Public Overridable Function TansformRadius(ByVal r As Double) As Double
        Return r
    End Function

    ''' <summary>
    ''' Casts according to Typ, so it relies on Typ matching the concrete class as each subclass
    ''' constructor sets it. Typ has a public setter, so a mismatch makes DirectCast throw
    ''' InvalidCastException. Belt and gear stages are not listed and throw
    ''' UnhandledEnumValueException.
    ''' </summary>
    Public Function GetMassentraegheit() As Double
        Select Case Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                Return DirectCast(Me, DurchgehendeWelle).Jk
            Case VerbindungselementTyp.Wellenkupplung
                Return DirectCast(Me, Wellenkupplung).Jk
            Case Else
                Throw New UnhandledEnumValueException(Typ)
        End Select
    End Function

    ''' <summary>
    ''' Covers all four types: the shaft and the coupling return C, and the belt and gear stages
    ''' return c2. The same Typ-to-class casting rule as in GetMassentraegheit applies.
    ''' </summary>
    Public Function GetSteifigkeit() As Double
        Select Case Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                Return DirectCast(Me, DurchgehendeWelle).C
            Case VerbindungselementTyp.Wellenkupplung
                Return DirectCast(Me, Wellenkupplung).C
            Case VerbindungselementTyp.Riemenstufe
                Return DirectCast(Me, Riemenstufe).c2
            Case VerbindungselementTyp.Zahnradstufe
                Return DirectCast(Me, Zahnradstufe).c2
            Case Else
                Throw New UnhandledEnumValueException(Typ)
        End Select
    End Function

End Class

''' <summary>
''' Plain holder that pairs display fragments with their language codes for the D31, D42, J31 and
''' J42 labels; it carries no logic.
''' </summary>
Public Class TeilkreisMassenträgheitBezeichnungen

    ''' <summary>
    ''' Implementierung Fragment {norrovio_DDurchmesserZahnradstufe_31} = D_{31} [mm]
    ''' </summary>
    ''' <value>{norrovio_DDurchmesserZahnradstufe_31}</value>
    ''' <returns></returns>
    Public Property BezeichnungD31 As String

    ''' <summary>
    ''' Implementierung Sprachcode {norrovio_DDurchmesserZahnradstufe_31}
    ''' </summary>
    ''' <value></value>
    ''' <returns>{norrovio_DDurchmesserZahnradstufe_31}</returns>
    Public Property SprachcodeD31 As String

    ''' <summary>
    ''' Implementierung Fragment {norrovio_DDurchmesserZahnradstufe_42} = D_{42} [mm]
    ''' </summary>
    ''' <value>{norrovio_DDurchmesserZahnradstufe_42}</value>
    ''' <returns></returns>
    Public Property BezeichnungD42 As String

    ''' <summary>
    ''' Implementierung Sprachcode {norrovio_DDurchmesserZahnradstufe_42}
    ''' </summary>
    ''' <value></value>
    ''' <returns>{norrovio_DDurchmesserZahnradstufe_42}</returns>
    Public Property SprachcodeD42 As String

    ''' <summary>
    ''' Implementierung Fragment {norrovio_DGesMassentraegheitMMAnb_31} = J_{31} [kgm^2]
    ''' </summary>
    ''' <value>{norrovio_DGesMassentraegheitMMAnb_31}</value>
    ''' <returns></returns>
    Public Property BezeichnungJ31 As String

    ''' <summary>
    ''' Implementierung Sprachcode {norrovio_DGesMassentraegheitMMAnb_31}
    ''' </summary>
    ''' <value></value>
    ''' <returns>{norrovio_DGesMassentraegheitMMAnb_31}</returns>
    Public Property SprachcodeJ31 As String

    ''' <summary>
    ''' Implementierung Fragment {norrovio_DGesMassentraegheitMMAnb_42} = J_{42} [kgm^2]
    ''' </summary>
    ''' <value>{norrovio_DGesMassentraegheitMMAnb_42}</value>
    ''' <returns></returns>
    Public Property BezeichnungJ42 As String

    ''' <summary>
    ''' Implementierung Sprachcode {norrovio_DGesMassentraegheitMMAnb_42}
    ''' </summary>
    ''' <value></value>
    ''' <returns>{norrovio_DGesMassentraegheitMMAnb_42}</returns>
    Public Property SprachcodeJ42 As String
End Class

End Namespace
