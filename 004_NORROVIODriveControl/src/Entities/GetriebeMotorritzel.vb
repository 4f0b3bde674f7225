Namespace Entities
    ''' <summary>
    ''' Data for one motor pinion, with no logic. Ritzel_bg is Integer. Ritzel_ig, Lager_korrektur,
    ''' Ritzel_winkel_vz, Ritzel_lkr_ab and Ritzel_iab are Double and read 0 when unset.
    ''' Ritzel_lager is held as text, not as a GetriebeLager object, so nothing here ties it to a
    ''' bearing record or checks that one exists.
    ''' </summary>
    Public Class GetriebeMotorritzel

#Region "Properties"

        ''' <summary>
        ''' Ritzel_typ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_typ As String

        ''' <summary>
        ''' Ritzel_bg
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_bg As Integer

        ''' <summary>
        ''' Ritzel_iges
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_ig As Double


        ''' <summary>
        ''' Ritzel_mw
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_mw As String

        ''' <summary>
        ''' Ritzel_lager
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_lager As String

        ''' <summary>
        ''' Lager_korrektur
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_korrektur As Double

        ''' <summary>
        ''' Ritzel_winkel_vz
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_winkel_vz As Double

        ''' <summary>
        ''' Ritzel_lkr_ab
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_lkr_ab As Double

        ''' <summary>
        ''' Ritzel_iab
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Ritzel_iab As Double

#End Region

    End Class
End Namespace
