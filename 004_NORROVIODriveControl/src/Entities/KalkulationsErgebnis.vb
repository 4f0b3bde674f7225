' Holds one calculated result: a value with unit and dimension kept by TechnischerWert, plus a
' utilisation figure, language codes, a short symbol and a key made of group and name. Every
' public constructor ends in the last overload, which is the only one that assigns fields; the
' others just build the key or look up the calculation unit for the given dimension. The key's
' name decides whether the result counts for unit tests, and ToString shows the value and the
' utilisation together.
Imports NORROVIO.DriveControl.Einheiten

Namespace Entities

    Public Class KalkulationsErgebnis
        Inherits TechnischerWert
        ''' <summary>
        ''' Wraps group and name in a new KalkulationsErgebnisKey and defers to the key-based
        ''' overload, which then looks up the unit.
        ''' </summary>
        Public Sub New(wert As Double, auslastung As Double, sprachCode As String, kurzzeichen As String, sprachneutraleBezeichnung As String, massId As Einheiten.Maß, gruppe As KalkulationsErgebnisItemGruppe, name As String, Optional toolTipValue As Double = 0, Optional toolTipSprachCode As String = "")
            Me.New(wert, auslastung, sprachCode, kurzzeichen, sprachneutraleBezeichnung, massId, New KalkulationsErgebnisKey(gruppe, name), toolTipValue, toolTipSprachCode)
        End Sub
        ''' <summary>
        ''' Without an explicit unit, the unit for massId comes from the shared Einheitensystem
        ''' instance via GetKalkEinheit before the call is handed to the full constructor.
        ''' </summary>
        Public Sub New(wert As Double, auslastung As Double, sprachCode As String, kurzzeichen As String, sprachneutraleBezeichnung As String, massId As Einheiten.Maß, kalkulationsErgebnisKey As KalkulationsErgebnisKey, Optional toolTipValue As Double = 0, Optional toolTipSprachCode As String = "")
            Me.New(wert, auslastung, sprachCode, kurzzeichen, sprachneutraleBezeichnung, Einheiten.Einheitensystem.Instance.GetKalkEinheit(massId), massId, kalkulationsErgebnisKey, toolTipValue, toolTipSprachCode)
        End Sub
        ''' <summary>
        ''' Same as the group-and-name overload, but it keeps the caller's unit instead of looking
        ''' one up.
        ''' </summary>
        Public Sub New(wert As Double, auslastung As Double, sprachCode As String, kurzzeichen As String, sprachneutraleBezeichnung As String, einheit As Einheit, massId As Einheiten.Maß, gruppe As KalkulationsErgebnisItemGruppe, name As String, Optional toolTipValue As Double = 0, Optional toolTipSprachCode As String = "")
            Me.New(wert, auslastung, sprachCode, kurzzeichen, sprachneutraleBezeichnung, einheit, massId, New KalkulationsErgebnisKey(gruppe, name), toolTipValue, toolTipSprachCode)
        End Sub
        ''' <summary>
        ''' The only overload that sets state: the base receives value, unit and dimension, then the
        ''' other properties are copied as given. Omitted tool-tip arguments leave the value at 0
        ''' and the code empty.
        ''' </summary>
        Public Sub New(wert As Double, auslastung As Double, sprachCode As String, kurzzeichen As String, sprachneutraleBezeichnung As String, einheit As Einheit, massId As Einheiten.Maß, kalkulationsErgebnisKey As KalkulationsErgebnisKey, Optional toolTipValue As Double = 0, Optional toolTipSprachCode As String = "")
            MyBase.New(wert, einheit, massId)
            Me.Auslastung = auslastung
            Me.SprachCode = sprachCode
            Me.Kurzzeichen = kurzzeichen
            Me.SprachNeutraleBezeichnung = sprachneutraleBezeichnung
            Me.Key = kalkulationsErgebnisKey
            Me.ProgressBarToolTipValue = toolTipValue
            Me.ProgressBarToolTipSprachCode = toolTipSprachCode
        End Sub

        ''' <summary>
        ''' True unless Key.Name exactly matches an entry in the exclusion list, with case counting.
        ''' The group part of Key is ignored, so a listed name is excluded in every group, and a
        ''' Nothing Key raises NullReferenceException.
        ''' </summary>
        Public ReadOnly Property UnitTestRelevant As Boolean
            Get
                Return Not Me.GetNichtRelevanteUnitTestErgebnisNamen.Contains(Me.Key.Name)
            End Get
        End Property


        ''' <summary>
        ''' ToString appends a percent sign to this value without scaling it, so 80 shows as 80% but
        ''' 0.8 shows as 0.8%.
        ''' </summary>
        Public Property Auslastung As Double
        Public Property SprachCode As String
        Public Property SprachNeutraleBezeichnung As String
        Public Property Kurzzeichen As String
        Public Property ProgressBarToolTipValue As Double
        Public Property ProgressBarToolTipSprachCode As String
        ''' <summary>
        ''' Identifies the result by group and name; UnitTestRelevant reads only its Name.
        ''' </summary>
        Public Property Key As KalkulationsErgebnisKey

        ''' <summary>
        ''' Formats with the current culture: for example, Wert 12.5 and Auslastung 80 give "12.5
        ''' (80%)", or "12,5 (80%)" under a German culture.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("{0} ({1}%)", Wert, Auslastung)
        End Function

        ''' <summary>
        ''' Builds a new array on every call. Names listed here, such as the ...Sicherheit entries
        ''' and the ...Mittlere... entries per bearing and stage, make UnitTestRelevant return
        ''' False.
        ''' </summary>
        Private Function GetNichtRelevanteUnitTestErgebnisNamen() As String()
            Return New String() {"Einschaltdauer", "GetriebeSystemsicherheit", "LagerSicherheit", "DynWellensicherheit", "StatWellensicherheit", "PassfederSicherheit", "ThermischeSicherheit",
                                 "LagerA_MittlereDrehzahl", "LagerA_MittlereRadialkraft", "LagerA_MittlereAxialkraft",
                                             "LagerB_MittlereDrehzahl", "LagerB_MittlereRadialkraft", "LagerB_MittlereAxialkraft",
                                             "Stufe1_MittlereDrehzahl", "Stufe1_MittlereRadialkraft", "Stufe1_MittleresDrehmoment", "Stufe2_MittlereDrehzahl", "Stufe2_MittlereRadialkraft", "Stufe2_MittleresDrehmoment", "Stufe3_MittlereDrehzahl", "Stufe3_MittlereRadialkraft", "Stufe3_MittleresDrehmoment",
                                             "AntriebLagerA_MittlereDrehzahl", "AntriebLagerA_MittlereRadialkraft", "AntriebLagerA_MittlereAxialkraft",
                                             "AntriebLagerB_MittlereDrehzahl", "AntriebLagerB_MittlereRadialkraft", "AntriebLagerB_MittlereAxialkraft",
                                             "AbtriebLagerA_MittlereDrehzahl", "AbtriebLagerA_MittlereRadialkraft", "AbtriebLagerA_MittlereAxialkraft",
                                             "AbtriebLagerB_MittlereDrehzahl", "AbtriebLagerB_MittlereRadialkraft", "AbtriebLagerB_MittlereAxialkraft",
                                             "Planetenträger_MittlereDrehzahl", "Planetenträger_MittlereAxialkraft",
                                             "Antriebsritzel_MittlereDrehzahl", "Antriebsritzel_MittlereAxialkraft",
                                             "DynWellensicherheit1Seg", "DynWellensicherheit1Fzd", "DynWellensicherheit1Mb", "DynWellensicherheit1T", "DynWellensicherheit1Fq",
                                             "DynWellenauslastung1DIN", "DynWellenauslastungFKM",
                                             "DynWellensicherheit2Seg", "DynWellensicherheit2Fzd", "DynWellensicherheit2Mb", "DynWellensicherheit2T", "DynWellensicherheit2Fq",
                                             "DynWellenauslastung2DIN", "DynWellenauslastung2FKM",
                                             "DynWellensicherheit3Seg", "DynWellensicherheit3Fzd", "DynWellensicherheit3Mb", "DynWellensicherheit3T", "DynWellensicherheit3Fq",
                                             "DynWellenauslastung3DIN", "DynWellenauslastung3FKM",
                                             "StatWellensicherheit1Seg", "StatWellensicherheit1Fzd", "StatWellensicherheit1Mb", "StatWellensicherheit1T", "StatWellensicherheit1Fq",
                                             "StatWellenauslastung1DIN", "StatWellenauslastung1FKM",
                                             "StatWellensicherheit2Seg", "StatWellensicherheit2Fzd", "StatWellensicherheit2Mb", "StatWellensicherheit2T", "StatWellensicherheit2Fq",
                                             "StatWellenauslastung2DIN", "StatWellenauslastung2FKM",
                                             "StatWellensicherheit3Seg", "StatWellensicherheit3Fzd", "StatWellensicherheit3Mb", "StatWellensicherheit3T", "StatWellensicherheit3Fq",
                                             "StatWellenauslastung3DIN", "StatWellenauslastung3FKM",
                                             "SicherheitSpannsystem", "SicherheitInnereKomponenten"}
        End Function
    End Class
End Namespace
