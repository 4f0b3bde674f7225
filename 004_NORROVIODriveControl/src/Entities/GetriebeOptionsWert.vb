Namespace Entities
    ''' <summary>
    ''' One value of an option. OptionID is a plain Integer, not a reference, so nothing checks that
    ''' a matching GetriebeOption exists, and an unset OptionID reads 0.
    ''' </summary>
    Public Class GetriebeOptionsWert

#Region "Properties"

        ''' <summary>
        ''' OptionID
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property OptionID As Integer

        ''' <summary>
        ''' FeldWert
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property FeldWert As String


        ''' <summary>
        ''' SortListe
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SortListe As Integer


        ''' <summary>
        ''' SprachCode
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SprachCode As String

#End Region

    End Class
End Namespace
