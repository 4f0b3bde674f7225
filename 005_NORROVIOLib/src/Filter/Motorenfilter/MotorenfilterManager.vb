#Region "Imports"

Imports Nova.Tools
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Calc
Imports NORROVIO.Calc.Core
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports Telerik.WinControls.UI

#End Region

Namespace Filter.Motorenfilter


    ''' <summary>
    ''' Combines four motor filters. A motor is available only if every one of them lets it through.
    ''' Dispose detaches the sub-managers from repository change events.
    ''' </summary>
    Public Class MotorenfilterManager
        Implements IDisposable

#Region "Private Fields"

        Private _produktfilter As MotorenProduktfilterManager

        Private _spaltenfilter As MotorenSpaltenfilterManager

        Private _geometrieabgleich As MotorenGeometrieabgleich

        Private _auslastungsfilter As MotorenAuslastungsfilterManager

        'für Auslastungsfilter
        Private _initialLambda As Double

#End Region

#Region "Constructor"

        ''' <summary>
        ''' This value becomes the preset maximum Regelkennzahl of every load filter this class
        ''' creates without an explicit value.
        ''' </summary>
        Public Sub New(initialLambda As Double)
            _initialLambda = initialLambda
        End Sub

#End Region

#Region "Interface"

        ''' <summary>
        ''' Die verfügbaren Motoren.
        ''' </summary>
        Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
            Get
                Dim p = Produktfilter.VerfügbareMotoren
                Dim g = Spaltenfilter.VerfügbareMotoren
                Dim gm = Geometrieabgleich.VerfügbareMotoren
                Dim f = Auslastungsfilter.VerfügbareMotoren

                ' Intersect keeps the order of the product filter list and drops duplicates.
                ' Reading this property first builds any manager that does not exist yet, and each
                ' one loads the motors from the repository.
                Return p.Intersect(g).Intersect(gm).Intersect(f).ToList.AsReadOnly
            End Get
        End Property

        ''' <summary>
        ''' Manager für den Motorenproduktfilter.
        ''' </summary>
        Public ReadOnly Property Produktfilter As MotorenProduktfilterManager
            Get
                ' Wird teils von WinForms angepasst
                ' Ist dadurch nicht ganz koherent zur VerfügbareMotoren-Property
                If _produktfilter Is Nothing Then _produktfilter = New MotorenProduktfilterManager(Repositories.Current.MotorRepository.GetMotoren, Nothing)
                Return _produktfilter
            End Get
        End Property

        ''' <summary>
        ''' Manager für den Motorenspaltenfilter.
        ''' </summary>
        Public ReadOnly Property Spaltenfilter As MotorenSpaltenfilterManager
            Get
                ' Wird teils von WinForms angepasst
                ' Ist dadurch nicht ganz koherent zur VerfügbareMotoren-Property
                If _spaltenfilter Is Nothing Then _spaltenfilter = New MotorenSpaltenfilterManager(Repositories.Current.MotorRepository.GetMotoren, Nothing, Nothing)
                Return _spaltenfilter
            End Get
        End Property

        ''' <summary>
        ''' Manager für den Motorenabgleich.
        ''' </summary>
        Public ReadOnly Property Geometrieabgleich As MotorenGeometrieabgleich
            Get
                If _geometrieabgleich Is Nothing Then _geometrieabgleich = New MotorenGeometrieabgleich(Repositories.Current.MotorRepository.GetMotoren)
                Return _geometrieabgleich
            End Get
        End Property

        ''' <summary>
        ''' Manager für den Motorenauslastungsfilter.
        ''' </summary>
        Public ReadOnly Property Auslastungsfilter As MotorenAuslastungsfilterManager
            Get
                If _auslastungsfilter Is Nothing Then ReadAuslastungsfilter(_initialLambda)
                Return _auslastungsfilter
            End Get
        End Property

        ''' <summary>
        ''' Ist aktuell ein Filter aktiv?
        ''' </summary>
        Public ReadOnly Property FilterAktiv As Boolean
            Get
                ' The column filter counts as active as soon as it holds any filter descriptor.
                Return Produktfilter.FilterAktiv OrElse
                       Spaltenfilter.FilterDescriptors.Any OrElse
                       Auslastungsfilter.FilterAktiv OrElse
                       Geometrieabgleich.FilterAktiv
            End Get
        End Property

        ''' <summary>
        ''' Aktualisiert die Liste der in den Managern gefilterten Motoren. Für den Fall, dass neue Motoren dazugekommen sind.
        ''' </summary>
        Public Sub RefreshMotoren()
            ' The list is loaded once so all four new managers start from the same motors. Each
            ' old manager is disposed first to detach it from the repository event; otherwise it
            ' would keep reacting to motor changes after being replaced.
            Dim motoren = Repositories.Current.MotorRepository.GetMotoren
            'Geometrieabgleich
            _geometrieabgleich?.Dispose()
            ' Settings held by the replaced managers are not carried over, such as gearbox, active
            ' flags, filter arguments and calculation. All four start in their default state.
            _geometrieabgleich = New MotorenGeometrieabgleich(motoren)

            'Auslastungsfilter
            _auslastungsfilter?.Dispose()
            _auslastungsfilter = New MotorenAuslastungsfilterManager(motoren, Nothing, Nothing, _initialLambda)

            'Produktfilter
            _produktfilter?.Dispose()
            _produktfilter = New MotorenProduktfilterManager(motoren, Nothing)

            'Spaltenfilter
            _spaltenfilter?.Dispose()
            _spaltenfilter = New MotorenSpaltenfilterManager(motoren, Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' Setzt die Filter auf den Standardzustand zurück.
        ''' </summary>
        Public Sub Reset()
            Produktfilter.Reset()
            'Spaltenfilter ist bereits über mehrere Fälle aktiv, sollte also nicht einfach per Reset deaktiviert werden.
            Geometrieabgleich.Reset()
            Auslastungsfilter.Reset()
        End Sub

        Public Sub AuslastungsfilterMotorenNeuBerechnen()
            ' The order matters: the restriction reads the load values that the recalculation
            ' writes onto the motors.
            Auslastungsfilter.MotorenNeuBerechnen()
            Auslastungsfilter.MotorenEinschränken()
        End Sub

        ''' <summary>
        ''' The passed value applies only to this new instance. _initialLambda keeps the constructor
        ''' value for lazy creation and for RefreshMotoren.
        ''' </summary>
        Public Sub ReadAuslastungsfilter(initialLambda As Double)
            _auslastungsfilter?.Dispose()
            _auslastungsfilter = New MotorenAuslastungsfilterManager(Repositories.Current.MotorRepository.GetMotoren, Nothing, Nothing, initialLambda)
        End Sub

#End Region

#Region "IDisposable Support"

        Public Sub Dispose() Implements IDisposable.Dispose
            _auslastungsfilter?.Dispose()
            _geometrieabgleich?.Dispose()
            _produktfilter?.Dispose()
            _spaltenfilter?.Dispose()
        End Sub

#End Region

    End Class

End Namespace
