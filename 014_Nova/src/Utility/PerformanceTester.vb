' Times an interval using Date.Now ticks: construction or Start begins it, Stop freezes the end,
' and Elapsed reports the span.
Namespace Utility

    Public Class PerformanceTester

        Private mlngTicksStart As Long
        Private mlngTicksEnd As Long

        Public Sub New()
            Me.Start()
        End Sub

        Public Sub Start()
            mlngTicksStart = Date.Now.Ticks
            mlngTicksEnd = 0
        End Sub

        Public Sub [Stop]()
            mlngTicksEnd = Date.Now.Ticks
        End Sub

        Public Sub DebugPrint(ByVal pstrTitle As String)
        End Sub

        Public ReadOnly Property Elapsed() As TimeSpan
            Get
                ' An end tick of zero means Stop has not run since Start, so the span runs up to
                ' the current time.
                If mlngTicksEnd = 0 Then
                    Return New TimeSpan(Date.Now.Ticks - mlngTicksStart)
                Else
                    Return New TimeSpan(mlngTicksEnd - mlngTicksStart)
                End If
            End Get
        End Property

    End Class

End Namespace
