' Abstract base for body shapes: subclasses report their kind through FormTyp and copy themselves
' through Klonen.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public MustInherit Class KoerperForm

        Public MustOverride ReadOnly Property FormTyp As Enums.Koerperform

        Public Overridable Function Klonen() As KoerperForm
            ' A shallow memberwise copy; the shown subclasses hold only Double values.
            Return DirectCast(Me.MemberwiseClone, KoerperForm)
        End Function

    End Class
End Namespace
