' Flags which motor selection fields should show as red, meaning the selected motor's value is not
' offered by the available motors once the choices above that field are applied. The fields form a
' chain of manufacturer, series, base type, special type and voltage. Each private Get* function
' narrows the previous one's list by the selected motor's value for one more field. Each flag also
' turns red when the flag above it is red. Nothing is cached: every property read recomputes from
' the current collection and selection.
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
    Public Class MotorfeldColorManager
        ''' <summary>
        ''' Holds the full candidate list for every check. It is set by the constructor and can be
        ''' replaced through VerfügbareMotoren.
        ''' </summary>
        Private _verfügbareMotoren As ObjectModel.ReadOnlyCollection(Of Motor)

        Public Sub New(verfügbareMotoren As ObjectModel.ReadOnlyCollection(Of Motor))
            _verfügbareMotoren = verfügbareMotoren
        End Sub
        Private _AusgeweahlterMotor As Motor
        Public Property AusgeweahlterMotor As Motor
            Get
                Return _AusgeweahlterMotor
            End Get
            Set(ByVal value As Motor)
                _AusgeweahlterMotor = value
            End Set
        End Property

        Public Property VerfügbareMotoren As ObjectModel.ReadOnlyCollection(Of Motor)
            Get
                Return _verfügbareMotoren
            End Get
            Set(value As ObjectModel.ReadOnlyCollection(Of Motor))
                _verfügbareMotoren = value
            End Set
        End Property

        ''' <summary>
        ''' True when no motor is selected. Otherwise true when the selected manufacturer is missing
        ''' from every available motor. This is the top of the chain, so it has no upstream flag.
        ''' </summary>
        Public ReadOnly Property HerstellerRot As Boolean
            Get
                If AusgeweahlterMotor Is Nothing Then Return True

                Dim verfügbareHersteller = GetVerfügbareMotorHersteller()
                Return verfügbareHersteller.Select(Function(m) m.Hersteller).Distinct.ToList.Contains(AusgeweahlterMotor.Hersteller) = False
            End Get
        End Property

        ''' <summary>
        ''' Example: the available motors are (X,1), (X,2) and (Y,1) as (manufacturer, series), and
        ''' the selected motor is (X,3). HerstellerRot is False, because X is offered. Narrowing to
        ''' X leaves series {1,2}, and 3 is not in it, so this flag is True. GrundtypRot is then
        ''' True as well.
        ''' </summary>
        Public ReadOnly Property BaureiheRot As Boolean
            Get
                If AusgeweahlterMotor Is Nothing Then Return True

                Dim verfügbareMotorBaureihen = GetVerfügbareMotorBaureihen()
                Return verfügbareMotorBaureihen.Select(Function(m) m.Baureihe).Distinct.ToList.Contains(AusgeweahlterMotor.Baureihe) = False OrElse HerstellerRot
            End Get
        End Property

        Public ReadOnly Property GrundtypRot As Boolean
            Get
                If AusgeweahlterMotor Is Nothing Then Return True

                Dim verfügbareMotorGrundtypen = GetVerfügbareMotorGrundtypen()
                Return verfügbareMotorGrundtypen.Select(Function(m) m.GrundTyp).Distinct.ToList.Contains(AusgeweahlterMotor.GrundTyp) = False OrElse BaureiheRot
            End Get
        End Property

        ''' <summary>
        ''' Because of the OrElse chain, a red manufacturer also makes series, base type and special
        ''' type red.
        ''' </summary>
        Public ReadOnly Property SpezialtypRot As Boolean
            Get
                If AusgeweahlterMotor Is Nothing Then Return True

                Dim verfügbareMotorSpezialtypen = GetVerfuegbareMotorSpezialtypen()
                Return verfügbareMotorSpezialtypen.Select(Function(m) m.SpezialTyp).Distinct.ToList.Contains(AusgeweahlterMotor.SpezialTyp) = False OrElse GrundtypRot
            End Get
        End Property

        ''' <summary>
        ''' Uses the candidates narrowed by all four earlier fields plus voltage and voltage type.
        ''' Its upstream flag is BaureiheRot, not SpezialtypRot.
        ''' </summary>
        Public ReadOnly Property SpannungRot As Boolean
            Get
                If AusgeweahlterMotor Is Nothing Then Return True

                Return GetVerfuegbareMotorSpannungen().Select(Function(m) Helpers.RegelstreckenHelper.GetSpannungString(AusgeweahlterMotor.Spannung, AusgeweahlterMotor.Spannungstyp)).Distinct.ToList.Contains(Helpers.RegelstreckenHelper.GetSpannungString(AusgeweahlterMotor.Spannung, AusgeweahlterMotor.Spannungstyp)) = False OrElse BaureiheRot
            End Get
        End Property


        Private Function GetVerfügbareMotorHersteller() As List(Of Motor)
            Return _verfügbareMotoren.ToList
        End Function

        ''' <summary>
        ''' Reads AusgeweahlterMotor without a null check, so these helpers are only called after
        ''' the properties have returned early on Nothing.
        ''' </summary>
        Private Function GetVerfügbareMotorBaureihen() As List(Of Motor)
            Return GetVerfügbareMotorHersteller.Where(Function(g) g.Hersteller = AusgeweahlterMotor.Hersteller).ToList
        End Function

        Private Function GetVerfügbareMotorGrundtypen() As List(Of Motor)
            Return GetVerfügbareMotorBaureihen.Where(Function(g) g.Baureihe = AusgeweahlterMotor.Baureihe).ToList
        End Function

        Private Function GetVerfuegbareMotorSpezialtypen() As List(Of Motor)
            Return GetVerfügbareMotorGrundtypen.Where(Function(g) g.GrundTyp = AusgeweahlterMotor.GrundTyp).ToList
        End Function

        Private Function GetVerfuegbareMotorSpannungen() As List(Of Motor)
            Return GetVerfuegbareMotorSpezialtypen.Where(Function(g) g.Spannung = AusgeweahlterMotor.Spannung AndAlso g.Spannungstyp = AusgeweahlterMotor.Spannungstyp).ToList
        End Function
    End Class
End Namespace
