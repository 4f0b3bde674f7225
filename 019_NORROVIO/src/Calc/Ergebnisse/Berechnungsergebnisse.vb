' Holds the results of one calculation as a flat set of named ErgebnisItem slots, one per
' quantity, grouped by the existing comments into times, speeds, torques, forces, safeties,
' utilisations, bearing lives, shaft strength checks, clamping system, thermal and pinion results.
' The class computes none of these values. Callers assign the items they have and leave the rest
' as Nothing. GetAll then walks the declared properties by reflection and yields every item that
' is set, so a consumer can list or process results without naming each property. Because that
' walk is driven by the declared property types, declaring a new public ErgebnisItem property is
' enough for GetAll to include it.
Namespace NORROVIO.Calc.Ergebnisse
    ''' <summary>
    ''' Each property is an auto-implemented read/write slot with no initializer and no validation.
    ''' A new instance therefore starts with every result at Nothing, and any item may be replaced
    ''' or cleared at any time without the others changing.
    ''' </summary>
    Public Class Berechnungsergebnisse
        Public Property Gesamtzeit As ErgebnisItem
        Public Property Zykluszeit As ErgebnisItem
        Public Property Einschaltdauer As ErgebnisItem

        ''' <summary>
        ''' Maximum and mean values are stored as separate items. The class does not check that a
        ''' maximum is at least its matching mean, so that relation depends only on whoever assigns
        ''' them.
        ''' </summary>
        Public Property MaxDrehzahl As ErgebnisItem
        Public Property MittlereDrehzahl As ErgebnisItem

        Public Property MaxDrehmoment As ErgebnisItem
        Public Property MittleresApplikationsDrehmoment As ErgebnisItem

        Public Property MaxAbtriebsdrehzahl As ErgebnisItem
        Public Property MittlereAbtriebsdrehzahl As ErgebnisItem

        Public Property MaxAbtriebsdrehmoment As ErgebnisItem
        Public Property MittleresAbtriebsdrehmoment As ErgebnisItem

        Public Property MaxRadialkraft As ErgebnisItem
        Public Property MittlereRadialkraft As ErgebnisItem

        Public Property MaxAxialkraft As ErgebnisItem
        Public Property MittlereAxialkraft As ErgebnisItem

        ' Lebensdauer
        Public Property Lebensdauer As ErgebnisItem

        ' Sicherheiten
        Public Property SystemSicherheit As ErgebnisItem
        Public Property Systemauslastung As ErgebnisItem
        Public Property LagerSicherheit As ErgebnisItem
        Public Property DynamischeWellensicherheit As ErgebnisItem
        Public Property StatischeWellensicherheit As ErgebnisItem
        Public Property SicherheitPassfeder As ErgebnisItem
        Public Property ThermischeSicherheit As ErgebnisItem

        ' Auslastungen
        Public Property LagerAuslastung As ErgebnisItem
        ''' <summary>
        ''' The utilisation items here pair by name with the safety items above, but each is a
        ''' separate slot. Assigning a safety does not set its utilisation, and GetAll yields
        ''' whichever of the two are set.
        ''' </summary>
        Public Property DynamischeWellenauslastung As ErgebnisItem
        Public Property StatischeWellenauslastung As ErgebnisItem
        Public Property AuslastungPassfeder As ErgebnisItem
        Public Property ThermischeAuslastung As ErgebnisItem

        ' Antriebswelle
        Public Property DynamikFaktor As ErgebnisItem
        Public Property MaxAntriebsDrehzahl As ErgebnisItem
        Public Property MittlereAntriebsDrehzahl As ErgebnisItem
        Public Property MaxAntriebsdrehmoment As ErgebnisItem
        Public Property MittleresAntriebsdrehmoment As ErgebnisItem

        Public Property AuslastungM1 As ErgebnisItem
        Public Property AuslastungM2 As ErgebnisItem
        Public Property AuslastungM3 As ErgebnisItem
        Public Property Lambda As ErgebnisItem

        ''' <summary>
        ''' Gear-mesh items exist for up to three planetary stages and one angle stage. A stage the
        ''' calculation does not cover can stay Nothing, and it is then absent from GetAll.
        ''' </summary>
        Public Property VerzahnungPlanetenstufe1_Lebensdauer As ErgebnisItem
        Public Property VerzahnungPlanetenstufe2_Lebensdauer As ErgebnisItem
        Public Property VerzahnungPlanetenstufe3_Lebensdauer As ErgebnisItem
        Public Property VerzahnungWinkelstufe_Lebensdauer As ErgebnisItem

        Public Property VerzahnungPlanetenstufe1_Auslastung As ErgebnisItem
        Public Property VerzahnungPlanetenstufe2_Auslastung As ErgebnisItem
        Public Property VerzahnungPlanetenstufe3_Auslastung As ErgebnisItem
        Public Property VerzahnungWinkelstufe_Auslastung As ErgebnisItem


        ''' <summary>
        ''' Each L10 block below holds a main item followed by companions that share its prefix.
        ''' Only the naming ties them together, so code reading a block must check each member for
        ''' Nothing on its own.
        ''' </summary>
        Public Property L10AbtriebswelleA As ErgebnisItem
        Public Property L10AbtriebswelleA_MittlereDrehzahl As ErgebnisItem
        Public Property L10AbtriebswelleA_MittlereRadialkraft As ErgebnisItem
        Public Property L10AbtriebswelleA_MittlereAxialkraft As ErgebnisItem
        Public Property L10AbtriebswelleA_S0 As ErgebnisItem
        Public Property L10AbtriebswelleA_S0A As ErgebnisItem

        Public Property L10AbtriebswelleB As ErgebnisItem
        Public Property L10AbtriebswelleB_MittlereDrehzahl As ErgebnisItem
        Public Property L10AbtriebswelleB_MittlereRadialkraft As ErgebnisItem
        Public Property L10AbtriebswelleB_MittlereAxialkraft As ErgebnisItem
        Public Property L10AbtriebswelleB_S0 As ErgebnisItem
        Public Property L10AbtriebswelleB_S0A As ErgebnisItem

        Public Property L10Planetenradstufe1 As ErgebnisItem
        Public Property L10Planetenradstufe1_MittlereDrehzahl As ErgebnisItem
        Public Property L10Planetenradstufe1_MittlereRadialkraft As ErgebnisItem
        Public Property L10Planetenradstufe1_MittleresDrehmoment As ErgebnisItem
        Public Property L10Planetenradstufe1_S0 As ErgebnisItem
        Public Property L10Planetenradstufe1_S0P As ErgebnisItem

        Public Property L10Planetenradstufe2 As ErgebnisItem
        Public Property L10Planetenradstufe2_MittlereDrehzahl As ErgebnisItem
        Public Property L10Planetenradstufe2_MittlereRadialkraft As ErgebnisItem
        Public Property L10Planetenradstufe2_MittleresDrehmoment As ErgebnisItem
        Public Property L10Planetenradstufe2_S0 As ErgebnisItem
        Public Property L10Planetenradstufe2_S0P As ErgebnisItem

        Public Property L10Planetenradstufe3 As ErgebnisItem
        Public Property L10Planetenradstufe3_MittlereDrehzahl As ErgebnisItem
        Public Property L10Planetenradstufe3_MittlereRadialkraft As ErgebnisItem
        Public Property L10Planetenradstufe3_MittleresDrehmoment As ErgebnisItem
        Public Property L10Planetenradstufe3_S0 As ErgebnisItem
        Public Property L10Planetenradstufe3_S0P As ErgebnisItem


        ''' <summary>
        ''' The A and B blocks have the same layout but are independent properties. The angle blocks
        ''' lack the S0A or S0P companion that the output shaft, planetary stage, carrier and pinion
        ''' blocks have, so code looping over blocks cannot assume each block has the same members.
        ''' </summary>
        Public Property L10WinkelantriebA As ErgebnisItem
        Public Property L10WinkelantriebA_MittlereDrehzahl As ErgebnisItem
        Public Property L10WinkelantriebA_MittlereRadialkraft As ErgebnisItem
        Public Property L10WinkelantriebA_MittlereAxialkraft As ErgebnisItem
        Public Property L10WinkelantriebA_S0 As ErgebnisItem

        Public Property L10WinkelantriebB As ErgebnisItem
        Public Property L10WinkelantriebB_MittlereDrehzahl As ErgebnisItem
        Public Property L10WinkelantriebB_MittlereRadialkraft As ErgebnisItem
        Public Property L10WinkelantriebB_MittlereAxialkraft As ErgebnisItem
        Public Property L10WinkelantriebB_S0 As ErgebnisItem

        Public Property L10WinkelabtriebA As ErgebnisItem
        Public Property L10WinkelabtriebA_MittlereDrehzahl As ErgebnisItem
        Public Property L10WinkelabtriebA_MittlereRadialkraft As ErgebnisItem
        Public Property L10WinkelabtriebA_MittlereAxialkraft As ErgebnisItem
        Public Property L10WinkelabtriebA_S0 As ErgebnisItem

        Public Property L10WinkelabtriebB As ErgebnisItem
        Public Property L10WinkelabtriebB_MittlereDrehzahl As ErgebnisItem
        Public Property L10WinkelabtriebB_MittlereRadialkraft As ErgebnisItem
        Public Property L10WinkelabtriebB_MittlereAxialkraft As ErgebnisItem
        Public Property L10WinkelabtriebB_S0 As ErgebnisItem


        Public Property L10Planetentraeger As ErgebnisItem
        Public Property L10Planetentraeger_MittlereDrehzahl As ErgebnisItem
        Public Property L10Planetentraeger_MittlereAxialkraft As ErgebnisItem
        Public Property L10Planetentraeger_S0 As ErgebnisItem
        Public Property L10Planetentraeger_S0A As ErgebnisItem

        Public Property L10Antriebsritzel As ErgebnisItem
        Public Property L10Antriebsritzel_MittlereDrehzahl As ErgebnisItem
        Public Property L10Antriebsritzel_MittlereAxialkraft As ErgebnisItem
        Public Property L10Antriebsritzel_S0 As ErgebnisItem
        Public Property L10Antriebsritzel_S0A As ErgebnisItem

        Public Property MittleresDrehmoment1 As ErgebnisItem
        Public Property MittleresDrehmoment2 As ErgebnisItem
        Public Property MittleresAbtriebsdrehmoment3 As ErgebnisItem
        Public Property MittleresAbtriebsdrehmoment33 As ErgebnisItem
        Public Property MittleresAbtriebsdrehmoment7 As ErgebnisItem

        Public Property LastwechselProZyklus As ErgebnisItem

        ' Drehschwingungen
        Public Property Eigenfrequenz As ErgebnisItem


        ' Berechnung der Sicherheit dn, Dauerfestigkeitssicherheit, Ad1, Seg, Fzd, Ms, Tw, Fq
        Public Property DynamischeWellenauslastungAd1 As ErgebnisItem
        Public Property DynamischeWellensicherheitSd1Seg As ErgebnisItem
        Public Property DynamischeWellensicherheitSd1Fzd As ErgebnisItem
        Public Property DynamischeWellensicherheitSd1Mb As ErgebnisItem
        Public Property DynamischeWellensicherheitSd1T As ErgebnisItem
        Public Property DynamischeWellensicherheitSd1Fq As ErgebnisItem

        ''' <summary>
        ''' The DIN and FKM items sit next to the combined Ad1 item for the same check. The class
        ''' holds no rule for choosing between them, so any selection happens where they are
        ''' assigned.
        ''' </summary>
        Public Property DynamischeWellenauslastungAd1DIN As ErgebnisItem
        Public Property DynamischeWellenauslastungAd1FKM As ErgebnisItem


        ' Berechnung der Sicherheit gegen Dauerbruch Sd2, Seg, Fzd, Ms, Tw, Fq
        Public Property DynamischeWellenauslastungAd2 As ErgebnisItem
        Public Property DynamischeWellensicherheitSd2Seg As ErgebnisItem
        Public Property DynamischeWellensicherheitSd2Fzd As ErgebnisItem
        Public Property DynamischeWellensicherheitSd2Mb As ErgebnisItem
        Public Property DynamischeWellensicherheitSd2T As ErgebnisItem
        Public Property DynamischeWellensicherheitSd2Fq As ErgebnisItem

        Public Property DynamischeWellenauslastungAd2DIN As ErgebnisItem
        Public Property DynamischeWellenauslastungAd2FKM As ErgebnisItem

        ' Berechnung der Dauerfestigkeitssicherheit gegen Anriss Sd3
        Public Property DynamischeWellenauslastungAd3 As ErgebnisItem
        Public Property DynamischeWellensicherheitSd3Seg As ErgebnisItem
        Public Property DynamischeWellensicherheitSd3Fzd As ErgebnisItem
        Public Property DynamischeWellensicherheitSd3Mb As ErgebnisItem
        Public Property DynamischeWellensicherheitSd3T As ErgebnisItem
        Public Property DynamischeWellensicherheitSd3Fq As ErgebnisItem

        Public Property DynamischeWellenauslastungAd3DIN As ErgebnisItem
        Public Property DynamischeWellenauslastungAd3FKM As ErgebnisItem


        ' Berechnung der Sicherheit gegen Fließen Sf1
        Public Property StatischeWellenauslastungAf1 As ErgebnisItem
        ''' <summary>
        ''' The static blocks Af1 to Af3 use the same layout as the dynamic blocks Ad1 to Ad3: one
        ''' utilisation item, five component safety items (Seg, Fzd, Mb, T, Fq) and a DIN and an FKM
        ''' variant. A change to one block's member set breaks that symmetry for code that relies on
        ''' the name pattern.
        ''' </summary>
        Public Property StatischeWellensicherheitSf1Seg As ErgebnisItem
        Public Property StatischeWellensicherheitSf1Fzd As ErgebnisItem
        Public Property StatischeWellensicherheitSf1Mb As ErgebnisItem
        Public Property StatischeWellensicherheitSf1T As ErgebnisItem
        Public Property StatischeWellensicherheitSf1Fq As ErgebnisItem

        Public Property StatischeWellenauslastungAf1DIN As ErgebnisItem
        Public Property StatischeWellenauslastungAf1FKM As ErgebnisItem

        ' Berechnung der Sicherheit gegen Fließen Sf2
        Public Property StatischeWellenauslastungAf2 As ErgebnisItem
        Public Property StatischeWellensicherheitSf2Seg As ErgebnisItem
        Public Property StatischeWellensicherheitSf2Fzd As ErgebnisItem
        Public Property StatischeWellensicherheitSf2Mb As ErgebnisItem
        Public Property StatischeWellensicherheitSf2T As ErgebnisItem
        Public Property StatischeWellensicherheitSf2Fq As ErgebnisItem

        Public Property StatischeWellenauslastungAf2DIN As ErgebnisItem
        Public Property StatischeWellenauslastungAf2FKM As ErgebnisItem

        ' Berechnung der STatischen Sicherheit
        Public Property StatischeWellenauslastungAf3 As ErgebnisItem
        Public Property StatischeWellensicherheitSf3Seg As ErgebnisItem
        Public Property StatischeWellensicherheitSf3Fzd As ErgebnisItem
        Public Property StatischeWellensicherheitSf3Mb As ErgebnisItem
        Public Property StatischeWellensicherheitSf3T As ErgebnisItem
        Public Property StatischeWellensicherheitSf3Fq As ErgebnisItem

        Public Property StatischeWellenauslastungAf3DIN As ErgebnisItem
        Public Property StatischeWellenauslastungAf3FKM As ErgebnisItem

        ' Berechnung des Spannsystems
        Public Property AuslastungSpannsystem As ErgebnisItem
        ''' <summary>
        ''' The clamping-system and inner-component results come as separate utilisation and safety
        ''' items, set independently like the other pairs.
        ''' </summary>
        Public Property AuslastungInnereKomponenten As ErgebnisItem

        Public Property SicherheitSpannsystem As ErgebnisItem
        Public Property SicherheitInnereKomponenten As ErgebnisItem

        ' Thermisch
        Public Property ErwarteteGetriebetemperatur As ErgebnisItem
        Public Property Schmierstoffgebrauchsdauer1 As ErgebnisItem
        Public Property Schmierstoffgebrauchsdauer2 As ErgebnisItem
        Public Property ZyklischeThermischeAuslastung As ErgebnisItem

        ' Antriebsritzel
        Public Property RitzelSicherheitSr As ErgebnisItem
        Public Property RitzelSicherheitSs As ErgebnisItem
        Public Property RitzelMaxVorschubkraft As ErgebnisItem
        Public Property MaxDrehmomentauslastung As ErgebnisItem
        Public Property Drehmomentauslastung As ErgebnisItem

        Public Property MaxThermischeAuslastung As ErgebnisItem

        ''' <summary>
        ''' Gibt alle Ergebnisse zurück.
        ''' </summary>
        Public Iterator Function GetAll() As IEnumerable(Of ErgebnisItem)

            ' The type is taken from the class itself rather than from Me.GetType. The property
            ' list is therefore fixed to this class, and ErgebnisItem properties declared in a
            ' derived class are not yielded. GetProperties without binding flags returns public
            ' properties only, so a Private or Friend ErgebnisItem property would be left out.
            Dim properties = GetType(Berechnungsergebnisse).GetProperties

            ' The iterator body runs lazily. The reflection call and each GetValue happen only
            ' while the caller enumerates, and they happen again on every fresh enumeration, so
            ' items assigned between two loops appear in the second. The yield order is whatever
            ' reflection returns and is not sorted here, so a caller needing a fixed order has to
            ' sort the items itself.
            For Each prop In properties

                ' Passing Nothing as index arguments works because none of the properties is
                ' indexed. An indexed public property added to this class would make this call
                ' throw during enumeration.
                Dim value = prop.GetValue(Me, Nothing)

                ' TypeOf ... Is is False for Nothing, so unset results are skipped rather than
                ' yielded as Nothing. It is True for instances of types derived from ErgebnisItem,
                ' and public properties of any other type are ignored. For example, with only
                ' Gesamtzeit and Lebensdauer assigned, enumerating yields exactly those two items.
                If TypeOf value Is ErgebnisItem Then
                    ' If two properties hold the same item, it is yielded once for each property,
                    ' so consumers that count or sum results see it twice.
                    Yield CType(value, ErgebnisItem)
                End If

            Next

        End Function

    End Class

End Namespace
