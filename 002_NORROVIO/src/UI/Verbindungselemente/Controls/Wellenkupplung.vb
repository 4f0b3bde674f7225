' Exposes three numbers, J, C and S, that read and write the calculation value of their own
' technical-value objects, and a button that fills J from a mass-inertia calculator dialog. The
' dialog starts from the stored whole-system and, when accepted, hands back the system that is
' kept here.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.UI.Rechner

Namespace UI.Verbindungselemente.Controls
Public Class Wellenkupplung
    ''' <summary>
    ''' Has no storage of its own: reading or writing J goes straight through to
    ''' J_TechnischerWert.KalkWert.
    ''' </summary>
    Public Property J() As Double
        Get
            Return Me.J_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            Me.J_TechnischerWert.KalkWert = value
        End Set
    End Property

    Public Property C() As Double
        Get
            Return Me.C_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            Me.C_TechnischerWert.KalkWert = value
        End Set
    End Property

    Public Property S() As Double
        Get
            Return Me.S_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            Me.S_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Passed into each dialog and replaced by its result on OK, so the next opening resumes from
    ''' the last accepted system.
    ''' </summary>
    Public Property MassenTraegheitGesamtsystem As Gesamtsystem

    Private Sub BerechneJButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechneJButton.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Using Dlg As New MassentraegheitsRechner(False, True)
            Dlg.GesamtSystem = MassenTraegheitGesamtsystem
            ' On Cancel, neither the stored system nor J changes.
            If Dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                MassenTraegheitGesamtsystem = Dlg.GesamtSystem
                ' Assigning through the J setter writes the inertia into
                ' J_TechnischerWert.KalkWert.
                Me.J = MassenTraegheitGesamtsystem.Entity.Traegheit
            End If
        End Using
    End Sub

End Class
End Namespace
