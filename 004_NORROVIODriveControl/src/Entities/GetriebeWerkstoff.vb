Namespace Entities
''' <summary>
''' GruppenID is a Double, matching its float column, so compare it as a Double.
''' </summary>
Public Class GetriebeWerkstoff
    Public Property Werkstoff As String             '[Werkstoff] nvarchar null
    Public Property Werkstoffgruppe As String        '[Werkstoffgruppe] [nvarchar](255) NULL
    Public Property GruppenID As Double     '[GruppenID] [float] NULL
    Public Property Zugfestigkeit As Double         '[Zugfestigkeit] [float] NULL
    Public Property Streckgrenze As Double          '[Streckgrenze] [float] NULL
    Public Property Bruchdehnung As Double          '[Bruchdehnung] [float] NULL
    Public Property d_NB_Rm As Double       '[d_NB_Rm] [float] NULL
    Public Property d_NB_Re As Double       ' [d_NB_Re] [float] NULL
    Public Property d_NB_A As Double        ' [d_NB_A] [float] NULL
    Public Property adm As Double           '[adm] [float] NULL
    Public Property adp As Double           '[adp] [float] NULL
    Public Property ada As Double           '[ada] [float] NULL
    Public Property Dichte As Double        '[Dichte] [float] NULL
End Class
End Namespace
