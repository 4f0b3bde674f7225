' Serializable body-shape classes for V4.1 inertia data, each deriving from KoerperForm. Each
' class has a parameterless constructor that leaves every dimension at zero. Each also has a
' constructor that takes a library Entities.KoerperForm: it checks that the runtime type is the
' matching entity class, throws TypeAccessException otherwise, and copies the dimensions.
' InEntitaetLaden does the reverse and builds a new entity from the stored values. FormTyp returns
' the Enums.Koerperform value for the shape.
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace V4_1.MassentraegheitsRechner.Formen

    Public Class AllgemeineTraegheit
        Inherits KoerperForm

        Public Property Traegheit As Double
        Public Property Masse As Double

        Public Sub New()

        End Sub

        Public Sub New(entitaet As Entities.KoerperForm)
            ' The type check runs before the cast. For example, passing an Entities.Kugel here
            ' throws TypeAccessException with both type names. A Nothing argument also enters this
            ' branch and then fails at entitaet.GetType.
            If TypeOf entitaet IsNot AllgemeineKoerperForm Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                ' The check above has passed, so DirectCast cannot fail here.
                Dim theForm = DirectCast(entitaet, AllgemeineKoerperForm)
                Traegheit = theForm.Traegheit
                Masse = theForm.Masse
            End If
        End Sub

        Public Overrides ReadOnly Property FormTyp As Enums.Koerperform
            Get
                ' This enum value is what callers store as the entity's Koerperform, so it must
                ' match the entity type that InEntitaetLaden creates.
                Return Enums.Koerperform.AllgemeineTraegheit
            End Get
        End Property

        Public Overrides Function InEntitaetLaden() As Entities.KoerperForm
            ' InEntitaetLaden returns AllgemeineKoerperForm, the same type the constructor
            ' accepts, so the two conversions are inverses of each other.
            Return New AllgemeineKoerperForm With {
                .Masse = Masse,
                .Traegheit = Traegheit
            }
        End Function
    End Class

    Public Class HorizontalerZylinder
        Inherits KoerperForm

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double


        Public Overrides ReadOnly Property FormTyp As Enums.Koerperform
            Get
                Return Enums.Koerperform.HorizontalerZylinder
            End Get
        End Property

        Public Sub New()

        End Sub

        Public Sub New(entitaet As Entities.KoerperForm)
            ' The entity type is fully qualified because this class has the same name,
            ' HorizontalerZylinder; the unqualified name would refer to the class itself.
            If TypeOf entitaet IsNot Entities.HorizontalerZylinder Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim theForm = DirectCast(entitaet, Entities.HorizontalerZylinder)
                Laenge = theForm.Laenge
                AussenDurchmesser = theForm.AussenDurchmesser
                ' All three dimensions are copied as they are, with no check on their values, so,
                ' for example, an inner diameter larger than the outer one is kept unchanged.
                InnenDurchmesser = theForm.InnenDurchmesser
            End If
        End Sub

        Public Overrides Function InEntitaetLaden() As Entities.KoerperForm
            Return New Entities.HorizontalerZylinder With {
                .Laenge = Laenge,
                .AussenDurchmesser = AussenDurchmesser,
                .InnenDurchmesser = InnenDurchmesser
            }
        End Function
    End Class

    Public Class Kegelstumpf
        Inherits KoerperForm

        Public Property Hoehe As Double
        Public Property DurchmesserUnten As Double
        Public Property DurchmesserOben As Double


        Public Overrides ReadOnly Property FormTyp As Enums.Koerperform
            Get
                ' Kegelstumpf returns KEGELSTUMPF, spelled in upper case as in the library enum,
                ' unlike the mixed-case values of the first two shapes.
                Return Enums.Koerperform.KEGELSTUMPF
            End Get
        End Property

        Public Sub New()

        End Sub

        Public Sub New(entitaet As Entities.KoerperForm)
            If TypeOf entitaet IsNot Entities.Kegelstumpf Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim theForm = DirectCast(entitaet, Entities.Kegelstumpf)
                Hoehe = theForm.Hoehe
                DurchmesserUnten = theForm.DurchmesserUnten
                DurchmesserOben = theForm.DurchmesserOben
            End If
        End Sub

        Public Overrides Function InEntitaetLaden() As Entities.KoerperForm
            ' The object initialiser assigns by name, so the swapped order of DurchmesserOben and
            ' DurchmesserUnten has no effect.
            Return New Entities.Kegelstumpf With {
               .Hoehe = Hoehe,
               .DurchmesserOben = DurchmesserOben,
               .DurchmesserUnten = DurchmesserUnten
           }
        End Function
    End Class

    Public Class Kugel
        Inherits KoerperForm

        Public Property Durchmesser As Double

        Public Overrides ReadOnly Property FormTyp As Enums.Koerperform
            Get
                Return Enums.Koerperform.KUGEL
            End Get
        End Property

        Public Sub New()

        End Sub

        Public Sub New(entitaet As Entities.KoerperForm)
            ' Like the other shapes, Kugel accepts only Entities.Kugel, so any other shape entity
            ' throws TypeAccessException.
            If TypeOf entitaet IsNot Entities.Kugel Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim theForm = DirectCast(entitaet, Entities.Kugel)
                Durchmesser = theForm.Durchmesser
            End If
        End Sub

        Public Overrides Function InEntitaetLaden() As Entities.KoerperForm
            ' A sphere needs only its diameter, so the rebuilt entity carries that single value.
            Return New Entities.Kugel With {
                .Durchmesser = Durchmesser
            }
        End Function
    End Class

End Namespace
