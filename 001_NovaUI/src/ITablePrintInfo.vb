' Contract for supplying a grid's print title, orientation, filter text and PrintInfo, and
' switching between print and display layouts.
Imports C1.Win.C1TrueDBGrid
Imports System
Imports System.Windows.Forms

Public Interface ITablePrintInfo
  ReadOnly Property PrintTitle() As String
  ReadOnly Property PrintLandscape() As Boolean
  ReadOnly Property PrintFilter() As String
  Function GetPrintInfo() As C1.Win.C1TrueDBGrid.PrintInfo
  Sub SetPrintLayout()
  Sub SetDisplayLayout()
End Interface
