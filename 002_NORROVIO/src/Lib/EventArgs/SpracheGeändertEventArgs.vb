Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the two-letter code of the language just set (Application.RaiseSpracheGeändert).
    ''' </summary>
    Public Class SpracheGeändertEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property TwoLetterIsoLanguageName As String

        Public Sub New(twoLetterIsoLanguageName As String)
            _TwoLetterIsoLanguageName = twoLetterIsoLanguageName
        End Sub
    End Class
End Namespace
