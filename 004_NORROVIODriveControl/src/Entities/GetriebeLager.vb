Namespace Entities
    ''' <summary>
    ''' Parameters of one bearing, held as plain auto-properties with no checks. Lager_name,
    ''' Lager_art and Lager_Lagerluft are text and stay Nothing until set. All other properties are
    ''' Double and read 0 when unset, so zero cannot be told from missing. Lager_x0 and
    ''' Lager_Faktor_X0 are separate properties that can hold different values, as are Lager_y0 and
    ''' Lager_Faktor_Y0, and setting one does not set the other. Visual Basic names are not
    ''' case-sensitive, so a new Lager_X0 or Lager_Y0 would clash with the existing lower-case
    ''' names, and a property p could not sit beside P.
    ''' </summary>
    Public Class GetriebeLager

#Region "Properties"

        ''' <summary>
        ''' Lager_name
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_name As String

        ''' <summary>
        ''' Lager_art
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_art As String

        ''' <summary>
        ''' Lager_Lagerluft
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_Lagerluft As String

        ''' <summary>
        ''' Lager_cdyn
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_cdyn As Double

        ''' <summary>
        ''' Lager_cstat
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_cstat As Double

        ''' <summary>
        ''' Lager_e
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_e As Double

        ''' <summary>
        ''' Lager_f0
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_f0 As Double

        ''' <summary>
        ''' Lager_y0
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_y0 As Double

        ''' <summary>
        ''' Lager_x0
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_x0 As Double

        ''' <summary>
        ''' Lager_x1
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_x1 As Double

        ''' <summary>
        ''' Lager_x2
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_x2 As Double

        ''' <summary>
        ''' Lager_y1
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_y1 As Double

        ''' <summary>
        ''' Lager_y2
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_y2 As Double

        ''' <summary>
        ''' P
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property P As Double

        ''' <summary>
        ''' Lager_Faktor_X0
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_Faktor_X0 As Double

        ''' <summary>
        ''' Lager_Faktor_Y0
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_Faktor_Y0 As Double

        ''' <summary>
        ''' Lager_S0_grenz
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_S0_grenz As Double

        ''' <summary>
        ''' Lager_alpha
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Lager_alpha As Double

#End Region

    End Class
End Namespace
