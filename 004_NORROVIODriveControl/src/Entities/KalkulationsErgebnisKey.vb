' Defines a composite lookup key for calculation results: a group value paired with a result name
' string, with value equality so two separately built keys for the same group and name match in
' dictionaries and sets. The string constants supply the name half. Several constants carry the
' same string under different prefixes, so only the group tells such results apart. Equality
' compares the group with = and the name ordinally. GetHashCode mixes the same two fields, so
' equal keys always produce equal hash codes.
Namespace Entities


''' <summary>
''' Instances are plain value holders: nothing here restricts which constant is paired with which
''' group, and any other string is accepted as a name too.
''' </summary>
Public Class KalkulationsErgebnisKey
  Implements IEquatable(Of KalkulationsErgebnisKey)


  ''' <summary>
  ''' Each constant's value is compiled into the code that uses it. Changing a string takes effect
  ''' in callers only after they are rebuilt, and any key or stored name built from the old string
  ''' no longer matches.
  ''' </summary>
  Public Const ApplikationGesamtzeit = "Gesamtzeit"
  Public Const ApplikationZykluszeit = "Zykluszeit"
  Public Const ApplikationEinschaltdauer = "Einschaltdauer"
  ''' <summary>
  ''' These three strings reappear below. MaxAntriebsdrehzahl and MittlereDrehzahl are shared with
  ''' the Motor set, and MaxAbtriebsdrehmoment with both the Getriebe and the Motor set. Keys built
  ''' from them differ only when Gruppe differs.
  ''' </summary>
  Public Const ApplikationMaxAntriebsdrehzahl = "MaxAntriebsdrehzahl"
  Public Const ApplikationMittlereDrehzahl = "MittlereDrehzahl"
  Public Const ApplikationMaxAbtriebsdrehmoment = "MaxAbtriebsdrehmoment"
  Public Const ApplikationMittleresDrehmoment = "MittleresDrehmoment"
  Public Const GetriebeMaxAbtriebsdrehzahl = "MaxAbtriebsdrehzahl"
  Public Const GetriebeMittlereAbtriebsdrehzahl = "MittlereAbtriebsdrehzahl"
  Public Const GetriebeMaxAbtriebsdrehmoment = "MaxAbtriebsdrehmoment"
  ''' <summary>
  ''' The string differs from the constant's name and matches no other value here. Build lookups
  ''' from the constant rather than retyping a name derived from the identifier.
  ''' </summary>
  Public Const GetriebeGewichtetesMittleresAbtriebsdrehmoment = "MittleresAbtriebsdrehmoment7"
  Public Const GetriebeMaxRadialkraft = "MaxRadialkraft"
  Public Const GetriebeMittlereRadialkraft = "MittlereRadialkraft"
  Public Const GetriebeMaxAxialkraft = "MaxAxialkraft"
  Public Const GetriebeMittlereAxialkraft = "MittlereAxialkraft"
  Public Const GetriebeLebensdauer = "GetriebeLebensdauer"
  Public Const GetriebeSystemauslastung = "GetriebeSystemauslastung"
  Public Const GetriebeSystemsicherheit = "GetriebeSystemsicherheit"
  Public Const GetriebeLagerSicherheit = "LagerSicherheit"
  Public Const GetriebeDynWellensicherheit = "DynWellensicherheit"
  Public Const GetriebeStatWellensicherheit = "StatWellensicherheit"
  Public Const GetriebePassfederSicherheit = "PassfederSicherheit"
  Public Const GetriebeThermischeSicherheit = "ThermischeSicherheit"
  Public Const GetriebeLagerAuslastung = "LagerAuslastung"
  Public Const GetriebeDynWellenauslastung = "DynWellenauslastung"
  Public Const GetriebeStatWellenauslastung = "StatWellenauslastung"
  Public Const GetriebePassfederAuslastung = "PassfederAuslastung"
  Public Const GetriebeThermischeAuslastung = "ThermischeAuslastung"
  Public Const GetriebeDynamikFaktor = "DynamikFaktor"
  ''' <summary>
  ''' Only MotorLambda has a string unique to the Motor set; the other four strings also occur under
  ''' Applikation, Getriebe or MittleresAbtriebsmoment constants. Their Gruppe must therefore be set
  ''' correctly, or a motor result and an application result become the same key.
  ''' </summary>
  Public Const MotorMaxAntriebsdrehzahl = "MaxAntriebsdrehzahl"
  Public Const MotorMittlereDrehzahl = "MittlereDrehzahl"
  Public Const MotorMaxAbtriebsdrehmoment = "MaxAbtriebsdrehmoment"
  Public Const MotorMittleresDrehmoment2 = "MittleresDrehmoment2"
  Public Const MotorLambda = "Lambda"
  ''' <summary>
  ''' Unlike the bearing sets that follow, these values keep the whole identifier as the string, so
  ''' they stay distinct even without the group.
  ''' </summary>
  Public Const VerzahnungPlanetenstufe1_Lebensdauer = "VerzahnungPlanetenstufe1_Lebensdauer"
  Public Const VerzahnungPlanetenstufe2_Lebensdauer = "VerzahnungPlanetenstufe2_Lebensdauer"
  Public Const VerzahnungPlanetenstufe3_Lebensdauer = "VerzahnungPlanetenstufe3_Lebensdauer"
  Public Const VerzahnungWinkelstufe_Lebensdauer = "VerzahnungWinkelstufe_Lebensdauer"
  Public Const VerzahnungPlanetenstufe1_Auslastung = "VerzahnungPlanetenstufe1_Auslastung"
  Public Const VerzahnungPlanetenstufe2_Auslastung = "VerzahnungPlanetenstufe2_Auslastung"
  Public Const VerzahnungPlanetenstufe3_Auslastung = "VerzahnungPlanetenstufe3_Auslastung"
  Public Const VerzahnungWinkelstufe_Auslastung = "VerzahnungWinkelstufe_Auslastung"
  ''' <summary>
  ''' From here on, the constant name's leading prefix is dropped from the value. For example,
  ''' AbtriebswellenlagerungLagerA_S0 yields just "LagerA_S0", so the name alone no longer says
  ''' which bearing arrangement it belongs to. LagerA and LagerB each have the same six suffixes,
  ''' including S0 and S0A.
  ''' </summary>
  Public Const AbtriebswellenlagerungLagerA_Lebensdauer = "LagerA_Lebensdauer"
  Public Const AbtriebswellenlagerungLagerA_MittlereDrehzahl = "LagerA_MittlereDrehzahl"
  Public Const AbtriebswellenlagerungLagerA_MittlereRadialkraft = "LagerA_MittlereRadialkraft"
  Public Const AbtriebswellenlagerungLagerA_MittlereAxialkraft = "LagerA_MittlereAxialkraft"
  Public Const AbtriebswellenlagerungLagerA_S0 = "LagerA_S0"
  Public Const AbtriebswellenlagerungLagerA_S0A = "LagerA_S0A"
  Public Const AbtriebswellenlagerungLagerB_Lebensdauer = "LagerB_Lebensdauer"
  Public Const AbtriebswellenlagerungLagerB_MittlereDrehzahl = "LagerB_MittlereDrehzahl"
  Public Const AbtriebswellenlagerungLagerB_MittlereRadialkraft = "LagerB_MittlereRadialkraft"
  Public Const AbtriebswellenlagerungLagerB_MittlereAxialkraft = "LagerB_MittlereAxialkraft"
  Public Const AbtriebswellenlagerungLagerB_S0 = "LagerB_S0"
  Public Const AbtriebswellenlagerungLagerB_S0A = "LagerB_S0A"
  ''' <summary>
  ''' Three stages with six entries each. In place of an axial force and S0A they carry
  ''' MittleresDrehmoment and S0P. Code that loops over stages by building "Stufe" &amp; n &amp; "_"
  ''' &amp; suffix must use these suffixes.
  ''' </summary>
  Public Const PlanetenradlagerungStufe1_Lebensdauer = "Stufe1_Lebensdauer"
  Public Const PlanetenradlagerungStufe1_MittlereDrehzahl = "Stufe1_MittlereDrehzahl"
  Public Const PlanetenradlagerungStufe1_MittlereRadialkraft = "Stufe1_MittlereRadialkraft"
  Public Const PlanetenradlagerungStufe1_MittleresDrehmoment = "Stufe1_MittleresDrehmoment"
  Public Const PlanetenradlagerungStufe1_S0 = "Stufe1_S0"
  Public Const PlanetenradlagerungStufe1_S0P = "Stufe1_S0P"
  Public Const PlanetenradlagerungStufe2_Lebensdauer = "Stufe2_Lebensdauer"
  Public Const PlanetenradlagerungStufe2_MittlereDrehzahl = "Stufe2_MittlereDrehzahl"
  Public Const PlanetenradlagerungStufe2_MittlereRadialkraft = "Stufe2_MittlereRadialkraft"
  Public Const PlanetenradlagerungStufe2_MittleresDrehmoment = "Stufe2_MittleresDrehmoment"
  Public Const PlanetenradlagerungStufe2_S0 = "Stufe2_S0"
  Public Const PlanetenradlagerungStufe2_S0P = "Stufe2_S0P"
  Public Const PlanetenradlagerungStufe3_Lebensdauer = "Stufe3_Lebensdauer"
  Public Const PlanetenradlagerungStufe3_MittlereDrehzahl = "Stufe3_MittlereDrehzahl"
  Public Const PlanetenradlagerungStufe3_MittlereRadialkraft = "Stufe3_MittlereRadialkraft"
  Public Const PlanetenradlagerungStufe3_MittleresDrehmoment = "Stufe3_MittleresDrehmoment"
  Public Const PlanetenradlagerungStufe3_S0 = "Stufe3_S0"
  Public Const PlanetenradlagerungStufe3_S0P = "Stufe3_S0P"
  ''' <summary>
  ''' Drive and output side each have a LagerA and a LagerB with five entries. Only S0 exists here,
  ''' with no S0A variant. The "Antrieb"/"Abtrieb" prefix keeps these strings distinct from the
  ''' plain LagerA/LagerB values above.
  ''' </summary>
  Public Const WinkelstufenlagerungAntriebLagerA_Lebensdauer = "AntriebLagerA_Lebensdauer"
  Public Const WinkelstufenlagerungAntriebLagerA_MittlereDrehzahl = "AntriebLagerA_MittlereDrehzahl"
  Public Const WinkelstufenlagerungAntriebLagerA_MittlereRadialkraft = "AntriebLagerA_MittlereRadialkraft"
  Public Const WinkelstufenlagerungAntriebLagerA_MittlereAxialkraft = "AntriebLagerA_MittlereAxialkraft"
  Public Const WinkelstufenlagerungAntriebLagerA_S0 = "AntriebLagerA_S0"
  Public Const WinkelstufenlagerungAntriebLagerB_Lebensdauer = "AntriebLagerB_Lebensdauer"
  Public Const WinkelstufenlagerungAntriebLagerB_MittlereDrehzahl = "AntriebLagerB_MittlereDrehzahl"
  Public Const WinkelstufenlagerungAntriebLagerB_MittlereRadialkraft = "AntriebLagerB_MittlereRadialkraft"
  Public Const WinkelstufenlagerungAntriebLagerB_MittlereAxialkraft = "AntriebLagerB_MittlereAxialkraft"
  Public Const WinkelstufenlagerungAntriebLagerB_S0 = "AntriebLagerB_S0"
  Public Const WinkelstufenlagerungAbtriebLagerA_Lebensdauer = "AbtriebLagerA_Lebensdauer"
  Public Const WinkelstufenlagerungAbtriebLagerA_MittlereDrehzahl = "AbtriebLagerA_MittlereDrehzahl"
  Public Const WinkelstufenlagerungAbtriebLagerA_MittlereRadialkraft = "AbtriebLagerA_MittlereRadialkraft"
  Public Const WinkelstufenlagerungAbtriebLagerA_MittlereAxialkraft = "AbtriebLagerA_MittlereAxialkraft"
  Public Const WinkelstufenlagerungAbtriebLagerA_S0 = "AbtriebLagerA_S0"
  Public Const WinkelstufenlagerungAbtriebLagerB_Lebensdauer = "AbtriebLagerB_Lebensdauer"
  Public Const WinkelstufenlagerungAbtriebLagerB_MittlereDrehzahl = "AbtriebLagerB_MittlereDrehzahl"
  Public Const WinkelstufenlagerungAbtriebLagerB_MittlereRadialkraft = "AbtriebLagerB_MittlereRadialkraft"
  Public Const WinkelstufenlagerungAbtriebLagerB_MittlereAxialkraft = "AbtriebLagerB_MittlereAxialkraft"
  Public Const WinkelstufenlagerungAbtriebLagerB_S0 = "AbtriebLagerB_S0"
  ''' <summary>
  ''' These values contain the character ä. Since Name is compared ordinally, a name spelled
  ''' "Planetentraeger" will not match. This set and the Antriebsritzel set have no radial-force
  ''' entry.
  ''' </summary>
  Public Const PlanetentraegerlagerungPlanetenträger_Lebensdauer = "Planetenträger_Lebensdauer"
  Public Const PlanetentraegerlagerungPlanetenträger_MittlereDrehzahl = "Planetenträger_MittlereDrehzahl"
  Public Const PlanetentraegerlagerungPlanetenträger_MittlereAxialkraft = "Planetenträger_MittlereAxialkraft"
  Public Const PlanetentraegerlagerungPlanetenträger_S0 = "Planetenträger_S0"
  Public Const PlanetentraegerlagerungPlanetenträger_S0A = "Planetenträger_S0A"
  Public Const AntriebsritzellagerungAntriebsritzel_Lebensdauer = "Antriebsritzel_Lebensdauer"
  Public Const AntriebsritzellagerungAntriebsritzel_MittlereDrehzahl = "Antriebsritzel_MittlereDrehzahl"
  Public Const AntriebsritzellagerungAntriebsritzel_MittlereAxialkraft = "Antriebsritzel_MittlereAxialkraft"
  Public Const AntriebsritzellagerungAntriebsritzel_S0 = "Antriebsritzel_S0"
  Public Const AntriebsritzellagerungAntriebsritzel_S0A = "Antriebsritzel_S0A"
  ''' <summary>
  ''' MittleresDrehmoment2 has the same string as MotorMittleresDrehmoment2, so these two keys are
  ''' told apart only by their Gruppe.
  ''' </summary>
  Public Const MittleresAbtriebsmomentMittleresDrehmoment1 = "MittleresDrehmoment1"
  Public Const MittleresAbtriebsmomentMittleresDrehmoment2 = "MittleresDrehmoment2"
  Public Const MittleresAbtriebsmomentMittleresDrehmoment3 = "MittleresDrehmoment3"
  Public Const MittleresAbtriebsmomentMittleresDrehmoment33 = "MittleresDrehmoment33"
  Public Const MittleresAbtriebsmomentMittleresDrehmoment7 = "MittleresDrehmoment7"
  Public Const LastwechselProZyklus = "LastwechselProZyklus"
  Public Const Eigenfrequenz = "Eigenfrequenz"
  ''' <summary>
  ''' Three numbered blocks follow the same layout: one Auslastung value, five Sicherheit values
  ''' with suffixes Seg, Fzd, Mb, T and Fq, then a DIN and an FKM Auslastung value.
  ''' </summary>
  Public Const DynamischeWellensicherheitDynWellenauslastung1 = "DynWellenauslastung1"
  Public Const DynamischeWellensicherheitDynWellensicherheit1Seg = "DynWellensicherheit1Seg"
  Public Const DynamischeWellensicherheitDynWellensicherheit1Fzd = "DynWellensicherheit1Fzd"
  Public Const DynamischeWellensicherheitDynWellensicherheit1Mb = "DynWellensicherheit1Mb"
  Public Const DynamischeWellensicherheitDynWellensicherheit1T = "DynWellensicherheit1T"
  Public Const DynamischeWellensicherheitDynWellensicherheit1Fq = "DynWellensicherheit1Fq"
  Public Const DynamischeWellensicherheitDynWellenauslastung1DIN = "DynWellenauslastung1DIN"
  Public Const DynamischeWellensicherheitDynWellenauslastung1FKM = "DynWellenauslastungFKM"
  Public Const DynamischeWellensicherheitDynWellenauslastung2 = "DynWellenauslastung2"
  Public Const DynamischeWellensicherheitDynWellensicherheit2Seg = "DynWellensicherheit2Seg"
  Public Const DynamischeWellensicherheitDynWellensicherheit2Fzd = "DynWellensicherheit2Fzd"
  Public Const DynamischeWellensicherheitDynWellensicherheit2Mb = "DynWellensicherheit2Mb"
  Public Const DynamischeWellensicherheitDynWellensicherheit2T = "DynWellensicherheit2T"
  Public Const DynamischeWellensicherheitDynWellensicherheit2Fq = "DynWellensicherheit2Fq"
  Public Const DynamischeWellensicherheitDynWellenauslastung2DIN = "DynWellenauslastung2DIN"
  Public Const DynamischeWellensicherheitDynWellenauslastung2FKM = "DynWellenauslastung2FKM"
  Public Const DynamischeWellensicherheitDynWellenauslastung3 = "DynWellenauslastung3"
  Public Const DynamischeWellensicherheitDynWellensicherheit3Seg = "DynWellensicherheit3Seg"
  Public Const DynamischeWellensicherheitDynWellensicherheit3Fzd = "DynWellensicherheit3Fzd"
  Public Const DynamischeWellensicherheitDynWellensicherheit3Mb = "DynWellensicherheit3Mb"
  Public Const DynamischeWellensicherheitDynWellensicherheit3T = "DynWellensicherheit3T"
  Public Const DynamischeWellensicherheitDynWellensicherheit3Fq = "DynWellensicherheit3Fq"
  Public Const DynamischeWellensicherheitDynWellenauslastung3DIN = "DynWellenauslastung3DIN"
  Public Const DynamischeWellensicherheitDynWellenauslastung3FKM = "DynWellenauslastung3FKM"
  ''' <summary>
  ''' Same eight-entry layout per number as the dynamic block, with the "Stat" prefix keeping every
  ''' string distinct from its dynamic counterpart.
  ''' </summary>
  Public Const StatischeWellensicherheitStatWellenauslastung1 = "StatWellenauslastung1"
  Public Const StatischeWellensicherheitStatWellensicherheit1Seg = "StatWellensicherheit1Seg"
  Public Const StatischeWellensicherheitStatWellensicherheit1Fzd = "StatWellensicherheit1Fzd"
  Public Const StatischeWellensicherheitStatWellensicherheit1Mb = "StatWellensicherheit1Mb"
  Public Const StatischeWellensicherheitStatWellensicherheit1T = "StatWellensicherheit1T"
  Public Const StatischeWellensicherheitStatWellensicherheit1Fq = "StatWellensicherheit1Fq"
  Public Const StatischeWellensicherheitStatWellenauslastung1DIN = "StatWellenauslastung1DIN"
  Public Const StatischeWellensicherheitStatWellenauslastung1FKM = "StatWellenauslastung1FKM"
  Public Const StatischeWellensicherheitStatWellenauslastung2 = "StatWellenauslastung2"
  Public Const StatischeWellensicherheitStatWellensicherheit2Seg = "StatWellensicherheit2Seg"
  Public Const StatischeWellensicherheitStatWellensicherheit2Fzd = "StatWellensicherheit2Fzd"
  Public Const StatischeWellensicherheitStatWellensicherheit2Mb = "StatWellensicherheit2Mb"
  Public Const StatischeWellensicherheitStatWellensicherheit2T = "StatWellensicherheit2T"
  Public Const StatischeWellensicherheitStatWellensicherheit2Fq = "StatWellensicherheit2Fq"
  Public Const StatischeWellensicherheitStatWellenauslastung2DIN = "StatWellenauslastung2DIN"
  Public Const StatischeWellensicherheitStatWellenauslastung2FKM = "StatWellenauslastung2FKM"
  Public Const StatischeWellensicherheitStatWellenauslastung3 = "StatWellenauslastung3"
  Public Const StatischeWellensicherheitStatWellensicherheit3Seg = "StatWellensicherheit3Seg"
  Public Const StatischeWellensicherheitStatWellensicherheit3Fzd = "StatWellensicherheit3Fzd"
  Public Const StatischeWellensicherheitStatWellensicherheit3Mb = "StatWellensicherheit3Mb"
  Public Const StatischeWellensicherheitStatWellensicherheit3T = "StatWellensicherheit3T"
  Public Const StatischeWellensicherheitStatWellensicherheit3Fq = "StatWellensicherheit3Fq"
  Public Const StatischeWellensicherheitStatWellenauslastung3DIN = "StatWellenauslastung3DIN"
  Public Const StatischeWellensicherheitStatWellenauslastung3FKM = "StatWellenauslastung3FKM"
  ''' <summary>
  ''' Single results with no numbered or per-bearing variants. Each string is unique among the
  ''' constants here.
  ''' </summary>
  Public Const AuslastungSpannsystem = "AuslastungSpannsystem"
  Public Const AuslastungInnereKomponenten = "AuslastungInnereKomponenten"
  Public Const SicherheitSpannsystem = "SicherheitSpannsystem"
  Public Const SicherheitInnereKomponenten = "SicherheitInnereKomponenten"
  Public Const ThermikErwarteteGetriebetemperatur = "ErwarteteGetriebetemperatur"
  Public Const ThermikSchmierstoffgebrauchsdauer1 = "Schmierstoffgebrauchsdauer1"
  Public Const ThermikSchmierstoffgebrauchsdauer2 = "Schmierstoffgebrauchsdauer2"
  Public Const ZyklischeThermischeAuslastung = "ZyklischeThermischeAuslastung"
  Public Const RitzelSicherheitRitzel = "SicherheitRitzel"
  Public Const RitzelSicherheitSchnittstelle = "SicherheitSchnittstelle"
  Public Const RitzelMaxVorschubkraft = "RitzelMaxVorschubkraft"

  ''' <summary>
  ''' Assigns both parts as given, with no checks. A Nothing name is allowed, and both Equals and
  ''' GetHashCode handle it.
  ''' </summary>
  Public Sub New(gruppe As KalkulationsErgebnisItemGruppe, name As String)
    Me.Gruppe = gruppe
    Me.Name = name
  End Sub


  ''' <summary>
  ''' Both parts have public setters. Changing either one after the key has been added to a hashed
  ''' collection changes its hash code, so the entry can no longer be found under the key. Treat
  ''' stored keys as read-only.
  ''' </summary>
  Public Property Gruppe As KalkulationsErgebnisItemGruppe
  Public Property Name As String


  ''' <summary>
  ''' Strongly typed equality used by generic collections without boxing. A null argument yields
  ''' False. The same instance yields True without comparing fields.
  ''' </summary>
  Public Overloads Function Equals(other As KalkulationsErgebnisKey) As Boolean Implements IEquatable(Of KalkulationsErgebnisKey).Equals
    If ReferenceEquals(Nothing, other) Then Return False
    If ReferenceEquals(Me, other) Then Return True
    ' Shared String.Equals compares ordinally and case-sensitively. Two Nothing names count as
    ' equal, while Nothing and an empty string do not. For example, "LagerA_S0" does not equal
    ' "lagera_s0".
    Return Me.Gruppe = other.Gruppe AndAlso String.Equals(Me.Name, other.Name)
  End Function

  ''' <summary>
  ''' Object-level equality for non-generic callers. It reaches the typed overload only after a null
  ''' check, a reference check and an exact runtime type check.
  ''' </summary>
  Public Overrides Function Equals(obj As Object) As Boolean
    If ReferenceEquals(Nothing, obj) Then Return False
    If ReferenceEquals(Me, obj) Then Return True
    ' This requires the identical runtime type, not just compatibility. An instance of a derived
    ' class is never equal to a base-class key with the same fields.
    If Not obj.GetType() = Me.GetType() Then Return False
    Return Me.Equals(DirectCast(obj, KalkulationsErgebnisKey))
  End Function

  ''' <summary>
  ''' Combines the same two fields that Equals compares. Keys that are equal therefore always hash
  ''' alike, while different keys may still collide.
  ''' </summary>
  Public Overrides Function GetHashCode() As Integer
    ' The group's value converted with CInt is the starting point. When Name is Nothing, this is
    ' the entire hash code.
    Dim hashCode As Integer = CInt(Me.Gruppe)
    ' The multiplication uses 397L, so it runs in Long and cannot overflow. Mod Int32.MaxValue
    ' brings the product back into Integer range before CInt, and the result is Xor-ed with the
    ' name's hash. For example, a group value of 3 gives 1191. A group value of 10,000,000 gives
    ' 3,970,000,000, which Mod 2,147,483,647 reduces to 1,822,516,353. Because String.GetHashCode
    ' is involved, the result should not be persisted or compared across processes.
    If Me.Name IsNot Nothing Then hashCode = CInt((hashCode * 397L) Mod Int32.MaxValue) Xor Me.Name.GetHashCode()
    Return hashCode
  End Function

End Class

End Namespace
