Namespace Entities
''' <summary>
''' Mirrors one table row. The String fields can be Nothing for NULL, but the Integer and Double
''' fields cannot, so a NULL column gets whatever value the reader assigns.
''' </summary>
Public Class GetriebePlanetentraeger
    Public Property Traeger_typ As String           '            [Traeger_typ] [nvarchar](255) NULL,
    Public Property Traeger_bg As Integer           '            [Traeger_bg] [int] NULL,
    Public Property Traeger_ig As Double            '            [Traeger_ig] [float] NULL,
    Public Property Traeger_lager As String         '            [Traeger_lager] [nvarchar](255) NULL,
    ''' <summary>
    ''' This is the correction for the bearing named in Traeger_lager and belongs with it.
    ''' </summary>
    Public Property Lager_korrektur As Double       '            [Lager_korrektur] [float] NULL,
    Public Property Traeger_winkel_vz As Double     '            [Traeger_winkel_vz] [float] NULL,
    Public Property Traeger_lkr_ab As Double        '            [Traeger_lkr_ab] [float] NULL,
    Public Property Traeger_iab As Double           '            [Traeger_iab] [float] NULL,
End Class
End Namespace
