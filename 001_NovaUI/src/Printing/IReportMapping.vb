' Contract for objects that expose their ReportBase printer mapping.
Imports System.Drawing.Printing

Namespace Printing

   Public Interface IReportMapping
      ReadOnly Property Report() As ReportBase
   End Interface

End Namespace
