' Plain data holder linking a form identifier and parameter to a page and a comment.
Namespace Entities
    Public Class HelpNaviEintrag
#Region " Properties "
        Public Property FormID As String
        Public Property Parameter As Integer
        Public Property Page As Integer
        Public Property Kommentar As String
#End Region
    End Class
End Namespace
