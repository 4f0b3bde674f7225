Namespace Entities
    ''' <summary>
    ''' Plain holder with no logic. Datum_Bis is a non-nullable DateTime, so if it is never set it
    ''' reads as DateTime.MinValue rather than empty. The string properties stay Nothing until
    ''' assigned.
    ''' </summary>
    Public Class GetriebeHinweismeldung

#Region "Properties"

        ''' <summary>
        ''' Kennung
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Kennung As String

        ''' <summary>
        ''' Datum_Bis
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Datum_Bis As DateTime

        ''' <summary>
        ''' Hinweismeldung_bis
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Hinweismeldung_bis As String

        ''' <summary>
        ''' Hinweismeldung_von
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Hinweismeldung_von As String

#End Region

    End Class
End Namespace
