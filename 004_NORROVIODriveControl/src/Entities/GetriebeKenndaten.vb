Namespace Entities
    ''' <summary>
    ''' Plain data holder whose auto-properties accept any value, including negatives, without
    ''' checks. Baugroesse, AnzStufen and D30 are Integer, and every other number is Double. An
    ''' unset number reads as 0, so a consumer cannot tell zero from missing. Baureihe and ST_MW
    ''' stay Nothing until assigned. Visual Basic names are not case-sensitive, so a property named
    ''' P cannot be added here beside p.
    ''' </summary>
    Public Class GetriebeKenndaten

#Region "Properties"

        ''' <summary>
        ''' Baureihe
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Baureihe As String

        ''' <summary>
        ''' Baugröße
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Baugroesse As Integer


        ''' <summary>
        ''' Anzahl Stufen
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AnzStufen As Integer

        ''' <summary>
        ''' Übersetzung
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Uebersetzung As Double

        ''' <summary>
        ''' D30
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property D30 As Integer

        ''' <summary>
        ''' Schmierung/Montageweise
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ST_MW As String

        ''' <summary>
        ''' n1Max
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property n1Max As Double

        ''' <summary>
        ''' n1GD
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property n1GD As Double

        ''' <summary>
        ''' n1D
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property n1D As Double

        ''' <summary>
        ''' T2Lager
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Lager As Double

        ''' <summary>
        ''' p
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property p As Double

        ''' <summary>
        ''' T2Wellen
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Wellen As Double

        ''' <summary>
        ''' f0Welle
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property f0Welle As Double

#End Region

    End Class
End Namespace
