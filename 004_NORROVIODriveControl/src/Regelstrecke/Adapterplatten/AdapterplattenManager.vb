' Finds adapter plates that join a motor to a gearbox. Three lookup sources are loaded once by the
' shared constructor and reused. GetAdapterplatten resolves the gearbox's flange series, filters
' the plate table by gearbox and motor geometry and returns the plates sorted by motor-flange
' shaft length. GetMinMotorflanschWellenlaengeAdapterplatte walks that list and takes the first
' plate whose shaft length lies in a window built from the motor shaft and the clamping system's
' values.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories

Namespace Regelstrecke.Adapterplatten
    Public Class AdapterplattenManager
        Private Shared _spannsysteme As List(Of Motoranpassung_Spannsystem)
        ''' <summary>
        ''' Both tables are shared and filtered through their DefaultView, so each call overwrites
        ''' the previous RowFilter and Sort, which stay set afterwards.
        ''' </summary>
        Private Shared ReadOnly _flanschBaureihen As DataTable
        Private Shared ReadOnly _adapterplatten As DataTable

        ''' <summary>
        ''' Results of the last GetMinMotorflanschWellenlaengeAdapterplatte call: reset to 0 and an
        ''' empty string on entry and set only when a plate is found.
        ''' </summary>
        Public Shared Identnummer As Long
        Public Shared MinMotorflanschWellenlänge As String

        ''' <summary>
        ''' Runs once, before the first use of any shared member, so the repository must be
        ''' available at that moment.
        ''' </summary>
        Shared Sub New()

            _spannsysteme = Repositories.Repositories.Current.MotorRepository.GetMotorenanpassungSpannsysteme()
            _flanschBaureihen = Repositories.Repositories.Current.MotorRepository.GetMotoranpassungFlanschreihen()
            _adapterplatten = Repositories.Repositories.Current.MotorRepository.GetMotoranpassungFlansche()

        End Sub

        ''' <summary>
        ''' Returns an empty list, not Nothing, when no row matches; otherwise plates in ascending
        ''' WL_Motorflansch order.
        ''' </summary>
        Public Shared Function GetAdapterplatten(getriebe As Entities.Getriebe, motor As Entities.Motor) As List(Of MotoranpassungFlansch)


            Dim flanschBaureihe = GetFlanschBaureihe(getriebe)

            Dim adapterplattenListe = New List(Of MotoranpassungFlansch)

            'Flanschbaureihe muss schon mal vorhanden sein, sonst gibt es keine Adapterplatten
            If String.IsNullOrEmpty(flanschBaureihe) Then
                Return adapterplattenListe
            End If

            Dim motorGeometrie = GetMotorGeometrie(motor)

            ' The plate row must match the flange series and OP_An_Text exactly and have a D30 at
            ' least the gearbox's.
            Dim whereClause = "Flanschreihe='" & flanschBaureihe &
                              "' AND OP_An_Text='" & getriebe.OP_An_Text &
                              "' AND D30>=" & getriebe.D30

            Dim maxQuadratmaß = GetMaxQuadratmaß(getriebe)
            'Matchen von Motordaten
            With motorGeometrie
                ' Four decimals with commas replaced by dots let the RowFilter parse the number
                ' under a comma culture, e.g. 19,5 becomes 19.5000.
                whereClause &= " AND Zentrierdurchmesser_Motorflansch = " & .ZB.ToString("#0.0000").Replace(",", ".")
                whereClause &= " AND Lochkreisdurchmesser_Motorflansch=" & .LK.ToString("#0.0000").Replace(",", ".")
                whereClause &= " AND Ausfuehrung_Motorflansch='" & .FT & "'"
                whereClause &= " AND Gewindedurchmesser='" & .GW & "'"
                ' Plate centring length must exceed the motor's by at least 0.3, e.g. ZL 4
                ' requires 4.3 or more.
                whereClause &= " AND Zentrierlaenge_Motorflansch >= " & (.ZL + 0.3).ToString("#0.0000").Replace(",", ".")
                whereClause &= " AND Vorzugskantenmass=1"
                If maxQuadratmaß.HasValue Then
                    whereClause &= " AND Quadratmaß <= " & maxQuadratmaß.Value.ToString("#0.0000").Replace(",", ".")
                End If
            End With

            _adapterplatten.DefaultView.RowFilter = whereClause

            If (_adapterplatten.DefaultView.Count = 0) Then
                Return adapterplattenListe
            End If

            ' Ascending order lets the caller take the first fitting plate as the shortest one.
            _adapterplatten.DefaultView.Sort = "WL_Motorflansch"

            For Each dataRowView As DataRowView In _adapterplatten.DefaultView
                adapterplattenListe.Add(MotoranpassungFlansch.GetMotoranpassungFlansch(dataRowView.Row))
            Next

            Return adapterplattenListe

        End Function


        ''' <summary>
        ''' Returns Nothing for a missing gearbox or motor or when no plate fits; the bounds do not
        ''' depend on the plate, so every plate is tested against the same window.
        ''' </summary>
        Public Shared Function GetMinMotorflanschWellenlaengeAdapterplatte(getriebe As Entities.Getriebe, motor As Entities.Motor) As Entities.MotoranpassungFlansch

            Identnummer = 0
            MinMotorflanschWellenlänge = ""

            If (getriebe Is Nothing OrElse motor Is Nothing) Then
                Return Nothing
            End If

            Dim adapterplatten = GetAdapterplatten(getriebe, motor)
            Dim motorGeometrie = GetMotorGeometrie(motor)
            Dim anschlussmaßeigenschaften = GetSpannsystemAusschlussmasseigenschaften(getriebe)
            For Each adapterplatte In adapterplatten

                Dim minmotorflanschWE As Double
                ' And evaluates both sides; with WL 60, WE 40, TSpann 45 and ZB below 20 the
                ' minimum is 65, otherwise 65 minus Axialluft.
                If (motorGeometrie.WE < anschlussmaßeigenschaften.TSpann And motorGeometrie.WL - motorGeometrie.WE - motorGeometrie.ZB > 0) Then
                    minmotorflanschWE = motorGeometrie.WL - motorGeometrie.WE + anschlussmaßeigenschaften.TSpann
                Else
                    minmotorflanschWE = motorGeometrie.WL - motorGeometrie.WE + anschlussmaßeigenschaften.TSpann - anschlussmaßeigenschaften.Axialluft
                End If

                If (motorGeometrie.WL > minmotorflanschWE) Then
                    minmotorflanschWE = motorGeometrie.WL
                End If

                ' E.g. WL 60, TSpann 45, ETmin 30 gives 75. Without a unique clamping system all
                ' three values are 0, so for a positive WE both bounds equal WL and only a plate
                ' of exactly that length fits.
                Dim maxMotorflanschWE = motorGeometrie.WL + anschlussmaßeigenschaften.TSpann - anschlussmaßeigenschaften.ETmin


                Dim wellenlänge = adapterplatte.WL_Motorflansch
                If (wellenlänge <= maxMotorflanschWE And wellenlänge >= minmotorflanschWE) Then
                    Identnummer = adapterplatte.Identnummer
                    MinMotorflanschWellenlänge = wellenlänge.ToString()
                    Return adapterplatte
                End If
            Next

            Return Nothing

        End Function

        ''' <summary>
        ''' Reads the limit list from the repository on every call and returns the first entry
        ''' matching series, size and stage count, or Nothing, which leaves square size
        ''' unrestricted.
        ''' </summary>
        Private Shared Function GetMaxQuadratmaß(getriebe As Entities.Getriebe) As Integer?

            Dim list = Repositories.Repositories.Current.MotorRepository.GetMotoranpassungQuadratmaßgrenzen()

            For Each quadratmaßGrenze In list
                If (quadratmaßGrenze.Serie = getriebe.Serie) AndAlso (quadratmaßGrenze.Baugroesse = getriebe.Baugroesse) AndAlso (quadratmaßGrenze.Stufen = getriebe.AnzStufen) Then
                    Return quadratmaßGrenze.Quadratmaß
                End If
            Next

            Return Nothing

        End Function

        ''' <summary>
        ''' Returns the first filtered row's flange series and flange size joined without separator,
        ''' or an empty string when no row matches.
        ''' </summary>
        Private Shared Function GetFlanschBaureihe(getriebe As Entities.Getriebe) As String

            'Format: Baureihe = 'HC' AND Baugröße = 12 AND Stufen = 5 AND ST_MW = 'Ja'
            _flanschBaureihen.DefaultView.RowFilter = String.Format("Baureihe = '{0}' AND Baugroesse = {1} AND AnzStufen = {2} AND MWD = '{3}' AND ST_MW = '{4}'", getriebe.Serie, getriebe.Baugroesse, getriebe.AnzStufen, getriebe.ST_MW, getriebe.OP_An_Text)
            If (_flanschBaureihen.DefaultView.Count = 0) Then
                Return ""
            Else
                Return _flanschBaureihen.DefaultView(0).Item("Flansch_Baureihe").ToString + _flanschBaureihen.DefaultView(0).Item("Flansch_Baugroesse").ToString
            End If

        End Function

        Private Shared Function GetMotorGeometrie(motor As Motor) As Motoreigenschaften

            Return New Motoreigenschaften() With {
             .WL = motor.Motorwellenlänge,
             .ZB = motor.DZentrierbund,
             .LK = motor.DLochkreis,
             .FT = motor.Flanschtyp,
             .GW = motor.GewindeMotormontageText,
             .ZL = motor.Zentrierbundlänge,
             .WE = motor.NutzbareMotorwellenlänge
            }


        End Function

        ''' <summary>
        ''' Only an exactly single match fills the values; none or several leave TSpann, ETmin and
        ''' Axialluft at 0.
        ''' </summary>
        Private Shared Function GetSpannsystemAusschlussmasseigenschaften(getriebe As Entities.Getriebe) As Anschlussmaßeigenschaften

            Dim anschlussmaßeigenschaften As Anschlussmaßeigenschaften
            anschlussmaßeigenschaften = New Anschlussmaßeigenschaften()


            Dim spannsysteme = _spannsysteme.Where(Function(s) s.Baureihe = getriebe.Serie And s.Baugroesse = getriebe.Baugroesse And s.AnzStufen = getriebe.AnzStufen And s.OP_Spa = getriebe.OP_Spa).ToList()

            If spannsysteme.Count = 1 Then
                anschlussmaßeigenschaften.TSpann = spannsysteme.First.Bohrungstiefe
                anschlussmaßeigenschaften.ETmin = spannsysteme.First.Mindesteintauchtiefe
                anschlussmaßeigenschaften.Axialluft = spannsysteme.First.Axialluft
            End If

            Return anschlussmaßeigenschaften

        End Function

    End Class

    Public Class Anschlussmaßeigenschaften
        Public Property TSpann As Double
        Public Property ETmin As Double
        Public Property Axialluft As Double
    End Class

    ''' <summary>
    ''' Filled by GetMotorGeometrie: WL from Motorwellenlänge, WE from NutzbareMotorwellenlänge, ZB
    ''' and ZL from the centring collar, LK from the bolt circle.
    ''' </summary>
    Public Class Motoreigenschaften
        Public Property WL As Double
        Public Property LK As Double
        Public Property ZB As Double
        Public Property FT As String
        Public Property GW As String
        Public Property ZL As Double
        Public Property WE As Double
    End Class
End Namespace
