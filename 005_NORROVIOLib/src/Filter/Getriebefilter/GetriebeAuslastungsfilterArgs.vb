' Holds the settings for the gearbox utilization filter as pairs of a switch and a limit, and only
' limits whose switch is true are applied. The integer utilization limits are percentages; the
' double limits are safety factors or a control ratio.
Namespace Filter.Getriebefilter
    Public Class GetriebeAuslastungsfilterArgs

        Public Property AuslastungMaxAbtriebsdrehmomentAktiv As Boolean

        ''' <summary>
        ''' Divided by 100 before comparison, so 100 accepts a utilization ratio of up to 1.0.
        ''' </summary>
        Public Property AuslastungMaxAbtriebsdrehmoment As Integer

        Public Property AuslastungZyklusabtriebdrehmomentAktiv As Boolean

        Public Property AuslastungZyklusabtriebdrehmoment As Integer

        Public Property AuslastungMaxAntriebsdrehzahlAktiv As Boolean

        Public Property AuslastungMaxAntriebsdrehzahl As Integer

        Public Property AuslastungLebensdauerAktiv As Boolean

        ''' <summary>
        ''' Compared directly with the lifetime result, without the percent scaling.
        ''' </summary>
        Public Property AuslastungLebensdauer As Integer

        Public Property WellensicherheitAktiv As Boolean

        ''' <summary>
        ''' Minimum value; gearboxes must reach or exceed it.
        ''' </summary>
        Public Property Wellensicherheit As Double

        Public Property PassfedersicherheitAktiv As Boolean

        Public Property Passfedersicherheit As Double

        Public Property ThermischeSicherheitAktiv As Boolean

        Public Property ThermischeSicherheit As Double

        Public Property MaxRegelkennzahlAktiv As Boolean

        ''' <summary>
        ''' Strict upper bound on the value from GetLambda.
        ''' </summary>
        Public Property MaxRegelkennzahl As Double

    End Class
End Namespace
