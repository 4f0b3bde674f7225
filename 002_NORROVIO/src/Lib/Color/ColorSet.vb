Namespace [Lib].Color
    ''' <summary>
    ''' A pair of fore and back colour, e.g. for a progress bar by its load (Tools.GetDynamicProgressBarColor).
    ''' </summary>
    Public Class ColorSet
        Public Property ForeColor As System.Drawing.Color
        Public Property BackColor As System.Drawing.Color
    End Class
End Namespace
