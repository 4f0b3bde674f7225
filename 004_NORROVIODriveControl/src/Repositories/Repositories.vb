Imports NORROVIO.DriveControl.Entities
Imports Nova.Utility

Namespace Repositories
''' <summary>
''' Registry of all repositories. The program creates one instance with its two data factories
''' (catalogue and customer database), sets it as Current and UserVersion, and then reaches every
''' repository through Current.
''' </summary>
Public Class Repositories

    Private ReadOnly _dataFactoryNorrovio As DataFactory
    Private ReadOnly _dataFactoryCustomer As DataFactory

    ''' <summary>The registry the program works with.</summary>
    Public Shared Property Current As Repositories

    ''' <summary>
    ''' Edition and expert mode; the gearbox repository filters the catalogue by it. After a
    ''' change, ResetGetriebeRepository makes the gearboxes follow.
    ''' </summary>
    Public Shared Property UserVersion As BenutzerversionMitProdukteinsatz

    Public Sub New(dataFactoryNorrovio As DataFactory, dataFactoryCustomer As DataFactory)
        _dataFactoryNorrovio = dataFactoryNorrovio
        _dataFactoryCustomer = dataFactoryCustomer
        EinheitRepository = New EinheitRepository(dataFactoryNorrovio)
        GetriebeRepository = New GetriebeRepository(dataFactoryNorrovio, dataFactoryCustomer, UserVersion)
        MotorRepository = New MotorRepository(dataFactoryNorrovio, dataFactoryCustomer)
        TabellenspaltenRepository = New TabellenspaltenRepository(dataFactoryNorrovio)
        DropDownsRepository = New DropDownsRepository(dataFactoryNorrovio)
        MeldungenRepository = New MeldungenRepository(dataFactoryNorrovio)
        HelpNaviRepository = New HelpNaviRepository(dataFactoryNorrovio)
        RitzelRepository = New RitzelRepository(dataFactoryNorrovio)
        RadRepository = New RadRepository(dataFactoryNorrovio)
        ProjektRepository = New ProjektRepository()
    End Sub

    Public ReadOnly Property EinheitRepository As EinheitRepository
    Public Property GetriebeRepository As GetriebeRepository
    Public ReadOnly Property MotorRepository As MotorRepository
    Public ReadOnly Property TabellenspaltenRepository As TabellenspaltenRepository
    Public ReadOnly Property DropDownsRepository As DropDownsRepository
    Public ReadOnly Property MeldungenRepository As MeldungenRepository
    Public ReadOnly Property HelpNaviRepository As HelpNaviRepository
    Public ReadOnly Property RitzelRepository As RitzelRepository
    Public ReadOnly Property RadRepository As RadRepository
    Public ReadOnly Property ProjektRepository As ProjektRepository

    ''' <summary>
    ''' Replaces the gearbox repository by a new one for the current UserVersion, so the next
    ''' access reads the gearboxes of that edition. FensaniaGetriebeLaden carries over.
    ''' </summary>
    Public Sub ResetGetriebeRepository()
        Dim fensaniaGetriebeLaden = GetriebeRepository.FensaniaGetriebeLaden
        GetriebeRepository = New GetriebeRepository(_dataFactoryNorrovio, _dataFactoryCustomer, UserVersion)
        GetriebeRepository.FensaniaGetriebeLaden = fensaniaGetriebeLaden
    End Sub

    ''' <summary>
    ''' Loads the catalogue into Current at start: gearboxes (with their Fensania data when
    ''' fensaniaGetriebeLaden), series, motors, units and the grid columns.
    ''' </summary>
    Public Shared Sub Init(fensaniaGetriebeLaden As Boolean)
        Current.GetriebeRepository.FensaniaGetriebeLaden = fensaniaGetriebeLaden
        Current.GetriebeRepository.GetriebeInitialisieren()
        Current.GetriebeRepository.GetGetriebeBaureihen()
        Current.GetriebeRepository.GetGetriebe()
        Current.MotorRepository.GetMotoren()
        Current.EinheitRepository.GetEinheiten()
        Current.TabellenspaltenRepository.GetTabellenspaltenRitzel()
        Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe()
        Current.TabellenspaltenRepository.GetTabellenspaltenMotor()
    End Sub

End Class
End Namespace
