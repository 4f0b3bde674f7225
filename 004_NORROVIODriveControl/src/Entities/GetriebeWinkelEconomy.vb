Namespace Entities
''' <summary>
''' Each Winkel_lager_* bearing name is followed by its own *_korrektur value. The pairs are an_a,
''' an_b, ab_a and ab_b, and these numeric fields cannot hold NULL.
''' </summary>
Public Class GetriebeWinkelEconomy
    Public Property Winkel_typ As String                    ' [Winkel_typ] [nvarchar](255) NULL,
    Public Property Winkel_bg As Integer                     '[Winkel_bg] [int] NULL,
    Public Property Winkel_iw As Integer                     ' [Winkel_iw] [int] NULL,
    ''' <summary>
    ''' Keep each bearing name next to its correction when adding or moving positions.
    ''' </summary>
    Public Property Winkel_lager_an_a As String             ' [Winkel_lager_an_a] [nvarchar](255) NULL,
    Public Property Lager_an_a_korrektur As Double                 '[Lager_an_a_korrektur] [float] NULL,
    Public Property Winkel_lager_an_b As String             '[Winkel_lager_an_b] [nvarchar](255) NULL,
    Public Property Lager_an_b_korrektur As Double                  ' [Lager_an_b_korrektur] [float] NULL,
    Public Property Winkel_lager_ab_a As String             ' [Winkel_lager_ab_a] [nvarchar](255) NULL,
    Public Property Lager_ab_a_korrektur As Double          ' [Lager_ab_a_korrektur] [float] NULL,
    Public Property Winkel_lager_ab_b As String             ' [Winkel_lager_ab_b] [nvarchar](255) NULL,
    Public Property Lager_ab_b_korrektur As Double            '[Lager_ab_b_korrektur] [float] NULL,
    Public Property Winkel_la_an As Double                     ' [Winkel_la_an] [float] NULL,
    Public Property Winkel_la_ab As Double                     ' [Winkel_la_ab] [float] NULL,
    Public Property Winkel_lb_an As Double                     ' [Winkel_lb_an] [float] NULL,
    Public Property Winkel_lb_ab As Double                     ' [Winkel_lb_ab] [float] NULL,
    Public Property Winkel_rw_an As Double                     ' [Winkel_rw_an] [float] NULL,
    Public Property Winkel_rw_ab As Double                     '[Winkel_rw_ab] [float] NULL,

End Class
End Namespace
