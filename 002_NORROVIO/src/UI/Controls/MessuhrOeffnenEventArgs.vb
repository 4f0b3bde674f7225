' Event data carrying one MessuhrGrafikAufrufsort value, set in the constructor and read-only
' afterward.
Namespace UI.Controls
Public Class MessuhrOeffnenEventArgs
    Inherits EventArgs

    Public ReadOnly Property MessuhrGrafikAufrufsort As DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort

    Public Sub New(messuhrGrafikAufrufsort As DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort)
        _MessuhrGrafikAufrufsort = messuhrGrafikAufrufsort
    End Sub
End Class
End Namespace
