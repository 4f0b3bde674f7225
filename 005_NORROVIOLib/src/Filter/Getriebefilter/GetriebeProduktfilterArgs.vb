' Carries the option ranges for the gearbox product filter, read from one GetriebeDetails object,
' together with a settable lifecycle filter. Each read-only property forwards to the stored
' details on every access, so it shows whatever those details hold at that moment.
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Getriebefilter
Public Class GetriebeProduktfilterArgs

    ''' <summary>
    ''' Set only by the second constructor. With no setter, the forwarding properties depend on that
    ''' constructor having been used.
    ''' </summary>
    Private _GetriebeDetails As GetriebeRepository.GetriebeDetails

    Public Sub New()
        'parameterless ctor needed for serialization
    End Sub

    Public Sub New(getriebeDetails As GetriebeRepository.GetriebeDetails, getriebeLifecycleFilter As GetriebeLifecycleFilter)
        _GetriebeDetails = getriebeDetails
        Me.LifecycleFilter = getriebeLifecycleFilter
    End Sub


    Public ReadOnly Property GetriebeDetails As GetriebeRepository.GetriebeDetails
        Get
            Return _GetriebeDetails
        End Get
    End Property

    Public ReadOnly Property Baureihen As String()
        Get
            Return GetriebeDetails.Serien
        End Get
    End Property

    Public ReadOnly Property AbtriebswellenAusführungen As GetriebeAbtriebswelle()
        Get
            Return GetriebeDetails.AbtriebswellenAusfuehrungen
        End Get
    End Property

    Public ReadOnly Property Getriebetypen As Getriebetyp()
        Get
            Return GetriebeDetails.Typen
        End Get
    End Property

    Public ReadOnly Property VerdrehspielMin As Double
        Get
            Return GetriebeDetails.VerdrehspielMin
        End Get
    End Property

    Public ReadOnly Property VerdrehspielMax As Double
        Get
            Return GetriebeDetails.VerdrehspielMax
        End Get
    End Property

    Public ReadOnly Property ÜbersetzungMin As Double
        Get
            Return GetriebeDetails.UebersetzungenMin
        End Get
    End Property

    Public ReadOnly Property ÜbersetzungMax As Double
        Get
            Return GetriebeDetails.UebersetzungenMax
        End Get
    End Property

    Public ReadOnly Property Schutzarten As GetriebeSchutzart()
        Get
            Return GetriebeDetails.Schutzarten
        End Get
    End Property

    Public ReadOnly Property VerfügbareOptionen As VerfügbareOptionen
        Get
            ' A new VerfügbareOptionen is built from this object on each read, so two reads return
            ' different instances.
            Return New VerfügbareOptionen(Me)
        End Get
    End Property


    ''' <summary>
    ''' This is the only writable member. The parameterless constructor leaves it at its default.
    ''' </summary>
    Public Property LifecycleFilter As GetriebeLifecycleFilter
End Class
End Namespace
