' Resolves measurement units for calculation results and converts values between units. A fixed
' table ties each calculation result, identified by group and name, to a measure category, and
' GetMaß looks results up in it, falling back to Maß.Undefiniert. A lazily created shared instance
' exposes frequently used units as properties. Each property loads its unit from the repository
' through GetEinheit on first read and keeps it in a private field afterwards. Umrechnen maps a
' value into a target unit with each unit's linear coefficients, then rounds it to a number of
' decimals that depends on the size of the converted value.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools.Extensions.ObjectExtensions
Namespace Einheiten
    ''' <summary>
    ''' Every instance keeps its own set of cached unit fields, so code that always goes through
    ''' Instance shares one set of loaded units, while GetStandardEinheit and the static table work
    ''' without any instance.
    ''' </summary>
    Public Class Einheitensystem

        ''' <summary>
        ''' The table is built once, when the class is first used, and afterwards only GetMaß reads
        ''' it. The same name can appear under several groups, for example MaxAntriebsdrehzahl under
        ''' Applikation and Motor, and each pair is a separate entry, so a result's group must be
        ''' right to find its measure. Entry order has no effect on lookup, which is why a Motor
        ''' entry can sit near the end. The initializer adds entries one by one, so a pair that
        ''' KalkulationsErgebnisKey treats as equal to an earlier one throws ArgumentException
        ''' during type initialization and makes the whole class unusable.
        ''' </summary>
        Private Shared ReadOnly KalkulationsErgebnisKeyMaßMapping As Dictionary(Of KalkulationsErgebnisKey, Maß) =
         New Dictionary(Of KalkulationsErgebnisKey, Maß) From {
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "Gesamtzeit"), Maß.Zeit},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "Zykluszeit"), Maß.Zeit},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "Einschaltdauer"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAntriebsdrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresDrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAbtriebsdrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittlereAbtriebsdrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAbtriebsdrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittleresAbtriebsdrehmoment7"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "GetriebeLebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "GetriebeSystemauslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "GetriebeSystemsicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "LagerSicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "DynWellensicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "StatWellensicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "PassfederSicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "ThermischeSicherheit"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "LagerAuslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "DynWellenauslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "StatWellenauslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "PassfederAuslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "ThermischeAuslastung"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "DynamikFaktor"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "MaxAntriebsdrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "MaxAbtriebsdrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "MittleresDrehmoment2"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "Lambda"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Verzahnung, "VerzahnungPlanetenstufe1_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Verzahnung, "VerzahnungPlanetenstufe2_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Verzahnung, "VerzahnungPlanetenstufe3_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Verzahnung, "VerzahnungWinkelstufe_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerA_S0A"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung, "LagerB_S0A"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_MittleresDrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe1_S0P"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_MittleresDrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe2_S0P"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_MittleresDrehmoment"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetenradlagerung, "Stufe3_S0P"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerA_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerA_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerA_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerA_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerA_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerB_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerB_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerB_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerB_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AntriebLagerB_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerA_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerA_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerA_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerA_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerA_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerB_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerB_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerB_MittlereRadialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerB_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Winkelstufenlagerung, "AbtriebLagerB_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetentraegerlagerung, "Planetenträger_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetentraegerlagerung, "Planetenträger_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetentraegerlagerung, "Planetenträger_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetentraegerlagerung, "Planetenträger_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Planetentraegerlagerung, "Planetenträger_S0A"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Antriebsritzellagerung, "Antriebsritzel_Lebensdauer"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Antriebsritzellagerung, "Antriebsritzel_MittlereDrehzahl"), Maß.Drehzahl},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Antriebsritzellagerung, "Antriebsritzel_MittlereAxialkraft"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Antriebsritzellagerung, "Antriebsritzel_S0"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Antriebsritzellagerung, "Antriebsritzel_S0A"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "MittleresDrehmoment1"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "MittleresDrehmoment2"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "MittleresDrehmoment3"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "MittleresDrehmoment33"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "MittleresDrehmoment7"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "LastwechselProZyklus"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Zusatzinformationen, "Eigenfrequenz"), Maß.Eigenfrequenz},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung1"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung2"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung3"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung1"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung2"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung3"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit1Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit1Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit1Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit1T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit1Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit2Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit2Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit2Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit2T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit2Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit3Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit3Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit3Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit3T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellensicherheit3Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit1Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit1Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit1Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit1T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit1Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit2Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit2Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit2Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit2T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit2Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit3Seg"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit3Fzd"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit3Mb"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit3T"), Maß.Drehmoment},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellensicherheit3Fq"), Maß.Kraft},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung1DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung2DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung3DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastungFKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung2FKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, "DynWellenauslastung3FKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung1DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung2DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung3DIN"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung1FKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung2FKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.StatischeWellensicherheit, "StatWellenauslastung3FKM"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Uebertragungselemente, "AuslastungSpannsystem"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Uebertragungselemente, "AuslastungInnereKomponenten"), Maß.Wirkungsgrad},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Uebertragungselemente, "SicherheitSpannsystem"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Uebertragungselemente, "SicherheitInnereKomponenten"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Thermik, "ErwarteteGetriebetemperatur"), Maß.Temperatur},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Thermik, "Schmierstoffgebrauchsdauer1"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Thermik, "Schmierstoffgebrauchsdauer2"), Maß.Lebensdauer},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Motor, "ZyklischeThermischeAuslastung"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Ritzel, "SicherheitRitzel"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Ritzel, "SicherheitSchnittstelle"), Maß.Dimensionslos},
            {New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Ritzel, "RitzelMaxVorschubkraft"), Maß.Kraft}}


        ''' <summary>
        ''' Cache fields for the unit properties below. Each starts as Nothing, is filled by
        ''' GetEinheit on the first read of its property, and is then returned unchanged for the
        ''' lifetime of the instance. Millimetres have two fields because LaengeMM and Millimeter
        ''' look up different measures (Länge and Weg), so they are loaded and cached separately.
        ''' </summary>
        Private _ske As Einheit,
    _uproMin As Einheit,
    _laengeMm As Einheit,
    _temperaturC As Einheit,
    _prozent As Einheit,
    _milimeter As Einheit,
    _inch As Einheit,
    _sekunden As Einheit,
    _stunden As Einheit,
    _gradProSec As Einheit,
    _hertz As Einheit,
    _bogenmassProSekundeQuadrat As Einheit,
    _gradProSekundeQuadrat As Einheit,
    _laengeM As Einheit,
    _drehmomentNm As Einheit

        ''' <summary>
        ''' Returns the metric default unit of a measure. It loads all units of the measure and the
        ''' measure entity, then picks the unit whose EinheitenID equals the entity's
        ''' DefaultEinheitenIDMetrisch. It never touches the per-instance caches, so every call
        ''' queries the repository again.
        ''' </summary>
        Shared Function GetStandardEinheit(ByVal maßID As Maß) As Einheit
            Dim einheiten As List(Of Einheit) = Repositories.Repositories.Current.EinheitRepository.GetEinheiten(maßID)
            Dim maßEntity As NORROVIO.DriveControl.Entities.Maß = Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)
            ' Single throws InvalidOperationException when no unit, or more than one unit, carries
            ' the default ID, so the repository data must list the default unit of the measure
            ' exactly once.
            Return einheiten.
                Single(Function(e) e.EinheitenID = maßEntity.DefaultEinheitenIDMetrisch)
        End Function

        ''' <summary>
        ''' Lazy(Of T) built with its parameterless constructor creates the instance through the
        ''' class's default constructor on the first read of Instance. In its default thread-safety
        ''' mode it does this only once, even when several threads ask at the same time.
        ''' </summary>
        Private Shared ReadOnly InstanceLazy As New Lazy(Of Einheitensystem)
        Public Shared ReadOnly Property Instance() As Einheitensystem
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        ''' <summary>
        ''' Each unit property passes its own cache field, the measure and a unit ID to GetEinheit,
        ''' and the ID is resolved together with the measure entity. The same number is therefore
        ''' used under several measures, e.g. 3 for Wirkungsgrad, Winkelruck, Länge and Weg, and the
        ''' measure decides which unit comes back.
        ''' </summary>
        Public ReadOnly Property Sekunden() As Einheit
            Get
                Return GetEinheit(_sekunden, Maß.Zeit, 1)
            End Get
        End Property

        ''' <summary>
        ''' Shares Maß.Zeit with Sekunden but uses another ID and its own field, so the two units
        ''' are loaded and cached independently.
        ''' </summary>
        Public ReadOnly Property Stunden() As Einheit
            Get
                Return GetEinheit(_stunden, Maß.Zeit, 4)
            End Get
        End Property

        Public ReadOnly Property WirkungsgradProzent() As Einheit
            Get
                Return GetEinheit(_prozent, Maß.Wirkungsgrad, 3)
            End Get
        End Property

        ''' <summary>
        ''' Cached in _ske under Maß.Winkelruck; no other property uses that field.
        ''' </summary>
        Public ReadOnly Property WinkelruckProzent() As Einheit
            Get
                Return GetEinheit(_ske, Maß.Winkelruck, 3)
            End Get
        End Property

        ''' <summary>
        ''' DrehzahlUproMin, DrehzahlGradProSekunde and DrehzahlHertz all read Maß.Drehzahl and
        ''' differ only in unit ID and cache field.
        ''' </summary>
        Public ReadOnly Property DrehzahlUproMin() As Einheit
            Get
                Return GetEinheit(_uproMin, Maß.Drehzahl, 5)
            End Get
        End Property

        Public ReadOnly Property DrehzahlGradProSekunde() As Einheit
            Get
                Return GetEinheit(_gradProSec, Maß.Drehzahl, 9)
            End Get
        End Property

        Public ReadOnly Property DrehzahlHertz() As Einheit
            Get
                Return GetEinheit(_hertz, Maß.Drehzahl, 7)
            End Get
        End Property

        ''' <summary>
        ''' Reads Maß.Länge like LaengeM but with a different ID. Millimeter uses the same ID under
        ''' Maß.Weg, and the two results are held apart.
        ''' </summary>
        Public ReadOnly Property LaengeMM() As Einheit
            Get
                Return GetEinheit(_laengeMm, Maß.Länge, 3)
            End Get
        End Property

        Public ReadOnly Property TemperaturC() As Einheit
            Get
                Return GetEinheit(_temperaturC, Maß.Temperatur, 2)
            End Get
        End Property

        ''' <summary>
        ''' Uses its own field _milimeter under Maß.Weg, so reading or resetting it has no effect on
        ''' the LaengeMM cache.
        ''' </summary>
        Public ReadOnly Property Millimeter() As Einheit
            Get
                Return GetEinheit(_milimeter, Maß.Weg, 3)
            End Get
        End Property

        ''' <summary>
        ''' Shares Maß.Weg with Millimeter and differs only in unit ID and field.
        ''' </summary>
        Public ReadOnly Property Inch() As Einheit
            Get
                Return GetEinheit(_inch, Maß.Weg, 6)
            End Get
        End Property

        ''' <summary>
        ''' BogenmassProSekundeQuadrat and GradProSekundeQuadrat both read Maß.Winkelbeschleunigung
        ''' with different IDs and separate caches.
        ''' </summary>
        Public ReadOnly Property BogenmassProSekundeQuadrat() As Einheit
            Get
                Return GetEinheit(_bogenmassProSekundeQuadrat, Maß.Winkelbeschleunigung, 1)
            End Get
        End Property

        Public ReadOnly Property GradProSekundeQuadrat() As Einheit
            Get
                Return GetEinheit(_gradProSekundeQuadrat, Maß.Winkelbeschleunigung, 7)
            End Get
        End Property

        Public ReadOnly Property LaengeM() As Einheit
            Get
                Return GetEinheit(_laengeM, Maß.Länge, 1)
            End Get
        End Property

        ''' <summary>
        ''' Read under Maß.Drehmoment; like the other properties, it hits the repository only on its
        ''' first read per instance.
        ''' </summary>
        Public ReadOnly Property DrehmomentNm() As Einheit
            Get
                Return GetEinheit(_drehmomentNm, Maß.Drehmoment, 1)
            End Get
        End Property

        ''' <summary>
        ''' Loads a unit once and caches it in the caller's field. Because backingField is ByRef,
        ''' assigning it writes straight into the field the property passed in. On the first call it
        ''' resolves the Maß entity for massId, then asks the repository for the unit with einheitId
        ''' inside that measure. Later calls return the stored object without any repository round
        ''' trip.
        ''' </summary>
        Private Function GetEinheit(ByRef backingField As Einheit, massId As Maß, einheitId As Short) As Einheit
            If backingField Is Nothing Then
                Dim maßKalkulation As NORROVIO.DriveControl.Entities.Maß = Repositories.Repositories.Current.EinheitRepository.GetMaß(massId)
                ' If the repository returns Nothing here, the field stays Nothing and the next
                ' read repeats both lookups.
                backingField = Repositories.Repositories.Current.EinheitRepository.GetEinheit(maßKalkulation, einheitId)
            End If
            Return backingField
        End Function

        ''' <summary>
        ''' Converts a value into the given unit and tags the result with MassID. Neither the
        ''' value's own measure nor the target unit is compared with MassID, so the caller must pass
        ''' a target unit and measure that fit the value.
        ''' </summary>
        Public Function Umrechnen(ByVal technischerWert As TechnischerWert, ByVal einheit As Einheit, MassID As Maß) As TechnischerWert
            ' Each unit maps to a common base as base = value * a1 + a0, so the value goes to the
            ' base with the source coefficients and back with the inverse of the target's.
            ' Example: value 2 with source a1 = 60, a0 = 0 and target a1 = 1, a0 = 0 gives (2 * 60
            ' + 0 - 0) / 1 = 120. Value 20 with source a1 = 1, a0 = 273.15 and target a1 = 1, a0 =
            ' 0 gives 293.15. A target a1 of 0 does not throw in Double arithmetic but yields
            ' Infinity or NaN.
            Dim quellWertKonvertiert_Ohne_Rundung = (technischerWert.Wert * technischerWert.Einheit.a1 + technischerWert.Einheit.a0 - einheit.a0) / einheit.a1

            ' The rounding keeps fewer decimals as the value grows: 0.123456789 becomes 0.1234568,
            ' 12.3456789 becomes 12.34568, and 1234.56789 becomes 1234.5679. The bands test the
            ' signed value, so every negative result, however large in magnitude, falls into the
            ' first case and keeps 7 decimals.
            Dim konvertiertGerundet As Double
            ''Rundung Nach A und S Nach Hilfeblatt
            Select Case quellWertKonvertiert_Ohne_Rundung
                ' Math.Round without a MidpointRounding argument rounds halves to even in every
                ' band.
                Case Is < 1.0R
                    konvertiertGerundet = Math.Round(quellWertKonvertiert_Ohne_Rundung, 7)
                Case Is < 10.0R
                    konvertiertGerundet = Math.Round(quellWertKonvertiert_Ohne_Rundung, 6)
                Case Is < 100.0R
                    konvertiertGerundet = Math.Round(quellWertKonvertiert_Ohne_Rundung, 5)
                ' A NaN result matches none of these cases, because every comparison with NaN is
                ' false, so konvertiertGerundet keeps its initial 0. Positive infinity lands here
                ' and stays infinite.
                Case Is >= 100.0R
                    konvertiertGerundet = Math.Round(quellWertKonvertiert_Ohne_Rundung, 4)
            End Select
            ' The result carries the target unit and the passed measure; the input TechnischerWert
            ' is not modified.
            Return New TechnischerWert(konvertiertGerundet, einheit, MassID)

        End Function


        ''' <summary>
        ''' Converts a bare number between two units of the same physical quantity. Units with
        ''' different PhysikalischeGroessenID throw InvalidOperationException before any repository
        ''' lookup.
        ''' </summary>
        Public Function Umrechnen(quellWert As Double, quellEinheit As Einheit, zielEinheit As Einheit) As Double
            If quellEinheit.PhysikalischeGroessenID <> zielEinheit.PhysikalischeGroessenID Then Throw New InvalidOperationException("Can Only Convert Between Identical Physical Unit IDs")
            ' The measure only serves as the tag TechnischerWert needs. The arithmetic in the
            ' other overload uses just the a1 and a0 coefficients, so any measure of the quantity
            ' gives the same number. If the repository has no measure for the quantity,
            ' FirstOrDefault returns Nothing and reading MassID throws NullReferenceException.
            Dim massId = GetErstbestesMassZuPhysikalischerGroesse(quellEinheit.PhysikalischeGroessenID).MassID
            Dim kalkWai As New TechnischerWert(quellWert, quellEinheit, massId)
            ' The rounding of the other overload applies here too, so a converted 12.3456789 comes
            ' back as 12.34568.
            Return Umrechnen(kalkWai, zielEinheit, massId).Wert
        End Function

        ''' <summary>
        ''' Returns whatever unit the repository designates for calculations with this measure.
        ''' Unlike the unit properties, nothing here caches the result.
        ''' </summary>
        Public Function GetKalkEinheit(ByVal MassID As Maß) As Einheit
            Return Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(MassID)
        End Function

        ''' <summary>
        ''' Returns the measure entity for the enum value straight from the repository, uncached,
        ''' just as GetEinheit and GetStandardEinheit fetch it.
        ''' </summary>
        Public Function GetMaß(ByVal maß As Maß) As NORROVIO.DriveControl.Entities.Maß
            Return Repositories.Repositories.Current.EinheitRepository.GetMaß(maß)
        End Function

        ''' <summary>
        ''' Loads all physical quantities and keeps only those with Relevant set, in repository
        ''' order. The returned list is created anew on each call, so adding or removing items does
        ''' not change the repository's collection.
        ''' </summary>
        Public Function GetRelevantePhysikalischeGroessen() As List(Of PhysikalischeGroesse)
            Dim groessen = Repositories.Repositories.Current.EinheitRepository.GetPhysikalischeGroessen()
            Return groessen.Where(Function(phg) phg.Relevant).ToList
        End Function

        ''' <summary>
        ''' Returns the first measure in GetMaße order whose PhysikalischeGroessenID matches, or
        ''' Nothing when none does. Which measure counts as first therefore depends on the order the
        ''' repository delivers.
        ''' </summary>
        Public Function GetErstbestesMassZuPhysikalischerGroesse(ByVal physikalischeGroessenId As Int16) As NORROVIO.DriveControl.Entities.Maß
            Return Repositories.Repositories.Current.EinheitRepository.GetMaße.FirstOrDefault(Function(m) m.PhysikalischeGroessenID = physikalischeGroessenId)
        End Function

        ''' <summary>
        ''' Builds the key from group and name and defers to the key overload, so both share its
        ''' Undefiniert fallback.
        ''' </summary>
        Public Function GetMaß(gruppe As KalkulationsErgebnisItemGruppe, name As String) As Maß
            Return GetMaß(New KalkulationsErgebnisKey(gruppe, name))
        End Function

        ''' <summary>
        ''' Looks a result key up in the static table after passing the key to Check4ArgumentNull
        ''' with its parameter name.
        ''' </summary>
        Public Function GetMaß(key As KalkulationsErgebnisKey) As Maß
            key.Check4ArgumentNull(NameOf(key))
            Dim Result As Maß
            ' A miss is not an error. A name missing from the table, or listed only under another
            ' group, yields Maß.Undefiniert, which callers have to expect alongside the real
            ' measures.
            If Not KalkulationsErgebnisKeyMaßMapping.TryGetValue(key, Result) Then
                Result = Maß.Undefiniert
            End If
            Return Result
        End Function

    End Class
End Namespace
