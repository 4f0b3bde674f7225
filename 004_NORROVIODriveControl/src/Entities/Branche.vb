' Holds an industry record with its ID, its name and a BrancheLngCode string.
Namespace Entities
Public Class Branche
    Public Property BranchenID As Integer
    Public Property Branche As String
    Public Property BrancheLngCode As String
End Class
End Namespace
