Namespace Entities
    ''' <summary>
    ''' One selectable option. GetriebeOptionsWert carries an OptionID and a SprachCode of the same
    ''' types, but nothing here links the two classes or keeps OptionID values unique. Sort is
    ''' Integer and reads 0 when unset.
    ''' </summary>
    Public Class GetriebeOption

#Region "Properties"

        ''' <summary>
        ''' OptionID
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property OptionID As Integer


        ''' <summary>
        ''' Sort
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Sort As Integer

        ''' <summary>
        ''' Feldname
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Feldname As String


        ''' <summary>
        ''' SprachCode
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SprachCode As String

        ''' <summary>
        ''' PrioRegel
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PrioRegel As String

        ''' <summary>
        ''' Kommentar
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Kommentar As String

#End Region

    End Class
End Namespace
