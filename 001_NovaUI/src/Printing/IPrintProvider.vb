' Printing contracts: a callback run after printing, printing to given printer settings with an
' optional output range, and a GenerateWithNotepaper step.
Imports C1.C1Preview
Imports System.Drawing.Printing

Namespace Printing

   Public Interface IOnAfterPrint
      Sub OnAfterPrint()
   End Interface

   Public Interface IPrintProvider
      Overloads Sub PrintDocument(ByVal printerSettings As PrinterSettings)
      Overloads Sub PrintDocument(ByVal printerSettings As PrinterSettings, ByVal outputRange As OutputRange)
   End Interface

   Public Interface IGenerateWithNotepaper
      Sub GenerateWithNotepaper()
   End Interface

End Namespace
