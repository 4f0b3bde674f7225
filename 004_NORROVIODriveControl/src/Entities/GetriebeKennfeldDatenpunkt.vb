Namespace Entities
    ''' <summary>
    ''' One point of a map: n plus the torque values held at that n. Nothing here orders points by n
    ''' or keeps each _nom and _mod pair in step. Every unset value reads as 0, so a point with only
    ''' n set looks like a point with zero torque.
    ''' </summary>
    Public Class GetriebeKennfeldDatenpunkt

#Region "Properties"

        ''' <summary>
        ''' n
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property n As Double

        ''' <summary>
        ''' T2Z_nom
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Z_nom As Double

        ''' <summary>
        ''' T2Z_mod
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Z_mod As Double

        ''' <summary>
        ''' T2D_nom
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2D_nom As Double

        ''' <summary>
        ''' T2D_mod
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2D_mod As Double

        ''' <summary>
        ''' T2Max
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Max As Double

        ''' <summary>
        ''' T2Max_mod
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property T2Max_mod As Double

#End Region

    End Class
End Namespace
