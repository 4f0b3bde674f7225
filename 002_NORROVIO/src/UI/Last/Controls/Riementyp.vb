' A control with three radio buttons lets the user pick one of three belt types and exposes the
' choice as an enum property. Reading the property maps the checked button to its enum value.
' Setting it checks the matching button while an internal flag keeps the change handler from
' raising ValueChanged. The handler raises ValueChanged only for changes the user makes.
Imports NORROVIO.DriveControl.Regelstrecke.Last

Imports Nova.UI
Imports PELNOVAN.Tools

Namespace UI.Last.Controls
''' <summary>
''' Dieses Control dient der Auswahl des Riementyps.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Riementyp
    Inherits Common.NorrovioControl

#Region "Ereignisse"

    ''' <summary>
    ''' Tritt ein, wenn der Benutzer den ausgewählten Riementyp ändert.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, wenn der Benutzer den ausgewählten Riementyp ändert.")>
    Public Event ValueChanged As EventHandler(Of EventArgs)

#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Repräsentiert den aktuell ausgewählten Riementyp.
    ''' </summary>
    Public Property AusgewählterRiementyp As DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
        Get

            ' The buttons are tested in a fixed order, and the first checked one decides the
            ' result.
            If GlatterRiemenRadioButton.IsChecked Then
                Return DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
            ElseIf ZahnriemenRadioButton.IsChecked Then
                Return DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
            ElseIf KeilriemenRadioButton.IsChecked Then
                Return DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
            Else
                ' This is reached only when none of the three buttons is checked.
                Throw New UnknownControlStateException("Ungültige Auswahl des Riementyps!")
            End If
        End Get
        Set(ByVal value As DriveControl.Regelstrecke.Last.Einstellungen.Riementyp)

            ' The previous flag value is saved so that a nested internal assignment does not clear
            ' the flag for its caller.
            Dim changeIntern As Boolean = _changeIntern
            ' Checking a button below triggers CheckStateChanged, and this flag makes the handler
            ' return before raising ValueChanged.
            _changeIntern = True

            Try

                Select Case value
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
                    GlatterRiemenRadioButton.IsChecked = True
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
                    ZahnriemenRadioButton.IsChecked = True
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
                    KeilriemenRadioButton.IsChecked = True

                Case Else

                    ' Any other enum value throws, but Finally still restores the flag.
                    Throw New UnhandledEnumValueException(value)
                End Select

            Finally
                ' The flag is restored to its saved value rather than set to False.
                _changeIntern = changeIntern
            End Try
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Repräsentiert den Wert, ob die Wertzuweisung intern von Code erfolgt.
    ''' </summary>
    Private _changeIntern As Boolean

#Region "Methoden"

    ''' <summary>
    ''' Wird aufgerufen, wenn der Benutzer den ausgewählten Riementyp über die Schaltflächen ändert.
    ''' </summary>
    Private Sub RadioButtons_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KeilriemenRadioButton.CheckStateChanged, ZahnriemenRadioButton.CheckStateChanged, GlatterRiemenRadioButton.CheckStateChanged

        ' The wait cursor is set before the early returns, so it applies to every state change,
        ' internal ones included.
        Cursor.Current = Cursors.WaitCursor

        If _changeIntern Then Return

        ' A switch changes two buttons, and only the one that became checked raises ValueChanged,
        ' so the unchecked button's event is ignored.
        If Not (DirectCast(sender, Telerik.WinControls.UI.RadRadioButton)).IsChecked Then Return

        RaiseEvent ValueChanged(Me, New EventArgs)

    End Sub

#End Region

End Class
End Namespace
