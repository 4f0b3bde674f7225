Namespace Entities
    ''' <summary>
    ''' Data for a planetary gearbox that holds three stage sets, each stored as its own fixed group
    ''' of properties (planet_s1_, planet_s2_, planet_s3_) rather than as a list. Adding a fourth
    ''' stage needs six new properties, and code reading the stages must name each one. The three
    ''' groups have the same shape: lager is String, korrektur, i and lkr are Double, and anzahl and
    ''' Fr_pmax are Integer. A stage that is never assigned keeps Nothing and 0, which reads the
    ''' same as a stage filled with zeros. Planet_anz_stufen is Double while each per-stage anzahl
    ''' is Integer, and nothing here ties Planet_anz_stufen to how many stage groups are filled.
    ''' Planet_bg is Integer. No property is checked on assignment.
    ''' </summary>
    Public Class GetriebePlanet

#Region "Properties"

        ''' <summary>
        ''' Planet_typ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Planet_typ As String

        ''' <summary>
        ''' Planet_bg
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Planet_bg As Integer


        ''' <summary>
        ''' Planet_i_g
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Planet_i_g As Double


        ''' <summary>
        ''' Planet_anz_stufen
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Planet_anz_stufen As Double


        ''' <summary>
        ''' planet_s1_lager
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_lager As String


        ''' <summary>
        ''' planet_s1_korrektur
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_korrektur As Double

        ''' <summary>
        ''' planet_s1_anzahl
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_anzahl As Integer


        ''' <summary>
        ''' planet_s1_i
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_i As Double


        ''' <summary>
        ''' planet_s1_lkr
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_lkr As Double

        ''' <summary>
        ''' planet_s1_Fr_pmax
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s1_Fr_pmax As Integer


        ''' <summary>
        ''' planet_s2_lager
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_lager As String


        ''' <summary>
        ''' planet_s2_korrektur
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_korrektur As Double

        ''' <summary>
        ''' planet_s2_anzahl
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_anzahl As Integer


        ''' <summary>
        ''' planet_s2_i
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_i As Double


        ''' <summary>
        ''' planet_s2_lkr
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_lkr As Double

        ''' <summary>
        ''' planet_s2_Fr_pmax
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s2_Fr_pmax As Integer


        ''' <summary>
        ''' planet_s3_lager
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_lager As String


        ''' <summary>
        ''' planet_s3_korrektur
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_korrektur As Double

        ''' <summary>
        ''' planet_s3_anzahl
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_anzahl As Integer


        ''' <summary>
        ''' planet_s3_i
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_i As Double


        ''' <summary>
        ''' planet_s3_lkr
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_lkr As Double

        ''' <summary>
        ''' planet_s3_Fr_pmax
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property planet_s3_Fr_pmax As Integer

#End Region

    End Class
End Namespace
