' Shows one ErgebnisItem per calculation result, stacked down the first column of a table layout,
' each with a screen tip from the result's language code, and closes the window once it loses
' focus.
Option Strict On
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib.Language
Imports PELNOVAN.Tools.Extensions

Namespace UI
Public Class LagerDaten
    Inherits Common.NorrovioForm
    Public Sub New(ergebnisse As IEnumerable(Of KalkulationsErgebnis))
        ergebnisse.Check4ArgumentNull("ergebnisse", Nothing)

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Dim iRow As Integer = 0
        For Each kal As KalkulationsErgebnis In ergebnisse
            Dim ergebnisItem As ErgebnisItem = ErgebnisItem.CreateErgebnisItem(kal)
            ScreenTipExtender.SetScreenTipTextCode(ergebnisItem, kal.SprachCode)
            ' Each result takes the next row, so row 0 holds the first one.
            TableLayoutPanel1.Controls.Add(ergebnisItem, 0, iRow)
            iRow += 1
        Next
    End Sub

    Private Sub LagerDaten_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub

End Class
End Namespace
