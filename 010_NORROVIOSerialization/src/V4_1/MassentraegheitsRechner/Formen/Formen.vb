' Mass-inertia shapes are converted between their serialized V4.1 form and DriveControl entities
' here. Each shape has a parameterless constructor for creating an empty instance. It also has a
' constructor that type-checks a DriveControl entity and copies its dimensions, and an
' InEntitaetLaden method that builds a new entity from the current values.
' KoerperForm.AusEntitaetEinlesen picks the matching constructor from the entity's FormTyp.
Namespace V4_1.MassentraegheitsRechner.Formen
    Public Class Quader
        Inherits KoerperForm

        Public Property Laenge As Double
        Public Property Hoehe As Double
        Public Property Tiefe As Double

        ''' <summary>
        ''' FormTyp is fixed per class and matches the enum value that
        ''' KoerperForm.AusEntitaetEinlesen uses to choose this constructor.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
            End Get
        End Property

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
            ' A mismatched entity is rejected before the cast. A Nothing argument also fails this
            ' check, and building the message then raises NullReferenceException from
            ' entitaet.GetType.
            If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.Quader Then
                Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString()} , Konstruktor von Typ: {Me.GetType().ToString()}")
            End If
            Dim quaderEntitaet = CType(entitaet, DriveControl.Rechner.Mtr.Entities.Quader)
            Me.Laenge = quaderEntitaet.Laenge
            Me.Hoehe = quaderEntitaet.Hoehe
            Me.Tiefe = quaderEntitaet.Tiefe
        End Sub

        ''' <summary>
        ''' Each call returns a fresh entity holding copies of the three Double dimensions, so later
        ''' edits to either object do not affect the other.
        ''' </summary>
        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            Return New DriveControl.Rechner.Mtr.Entities.Quader With {
                .Hoehe = Me.Hoehe,
                .Laenge = Laenge,
                .Tiefe = Tiefe
                }
        End Function
    End Class

    Public Class VertikalerZylinder
        Inherits KoerperForm

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double

        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.vertikalerZylinder
            End Get
        End Property

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
            ' This is the same guard as in Quader. For example, passing a DriveControl Quader
            ' entity here throws TypeAccessException naming both types.
            If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.VertikalerZylinder Then
                Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString()} , Konstruktor von Typ: {Me.GetType().ToString()}")
            End If
            Dim zylinderEntitaet = CType(entitaet, DriveControl.Rechner.Mtr.Entities.VertikalerZylinder)
            Me.Laenge = zylinderEntitaet.Laenge
            Me.AussenDurchmesser = zylinderEntitaet.AussenDurchmesser
            Me.InnenDurchmesser = zylinderEntitaet.InnenDurchmesser
        End Sub

        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            Return New DriveControl.Rechner.Mtr.Entities.VertikalerZylinder With {
                .Laenge = Me.Laenge,
                .InnenDurchmesser = Me.InnenDurchmesser,
                .AussenDurchmesser = Me.AussenDurchmesser
                }
        End Function
    End Class
End Namespace
