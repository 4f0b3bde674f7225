' Describes a version 3 controlled-system file and converts it to the V4 model. ToV4 copies the
' title and comment. It resolves the motor either as a catalogue ID or as a customer motor and
' turns the gear ID into a product key through the shared lookup. The application type, load case,
' load objects, connection elements and environment come from BauTeile and Umgebung, which must be
' set.
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings
Imports NORROVIO.Serialization.V3.Regelstrecke.Sonderwelle
Imports NORROVIO.Serialization.V3.Regelstrecke.BauTeile
Imports NORROVIO.Serialization.V3.Regelstrecke.Umgebung
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast
Imports NORROVIO.Serialization.V3.Regelstrecke.VerbindungsElementTypen
Imports NORROVIO.Serialization.V4

Namespace V3.Regelstrecke

    Public Class Regelstrecke
        Inherits NorrovioFileBase
        Implements IFileInfo

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "rsd"
            End Get
        End Property

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 3
            End Get
        End Property

        Public Overrides ReadOnly Property EnumsAsString As Boolean
            Get
                Return True
            End Get
        End Property

        '''<summary>
        ''' Titel der Regelstrecke
        ''' </summary>
        Public Property FileName As String Implements IFileInfo.FileName

        '''<summary>
        ''' Kommentar zum aktuellen Projekt = Freitext
        ''' </summary>
        Public Property Kommentar As String

        ''' <summary>
        ''' Getriebe
        ''' </summary>
        Public Property Getriebe As Integer

        ''' <summary>
        ''' Sonderwelle
        ''' </summary>
        Public Property Sonderwelle As Sonderwelle.Sonderwelle

        ' Baugruppen / Verbindungselemente
        ''' <summary>
        ''' Die Bestandteile der Regelstrecke
        ''' </summary>
        Public Property BauTeile As BauTeile.BauTeile

        ''' <summary>
        ''' Motor
        ''' </summary>
        Public Property Motor As Motor

        ''' <summary>
        ''' Umgebung
        ''' </summary>
        Public Property Umgebung As Umgebung.Umgebung

        Public Function ToV4() As NORROVIO.Serialization.V4.Regelstrecke.Regelstrecke

            Dim regelstrecke As New V4.Regelstrecke.Regelstrecke

            regelstrecke.Titel = Me.FileName
            regelstrecke.Kommentar = Me.Kommentar
            ' With no Motor, both MotorID and CustomerMotor stay Nothing. "Fensania" sets only the
            ' ID and "Customer" sets only the customer motor; any other Art throws in both calls.
            regelstrecke.MotorID = Me.Motor?.GetFensaniaMotorID
            regelstrecke.CustomerMotor = Me.Motor?.GetCustomerMotor()
            regelstrecke.GetriebeProduktschlüssel = Me.GetriebeProduktSchluessel
            ' BauTeile, clsRegelstreckeElemente and AppLast are dereferenced without checks, so a
            ' missing part throws NullReferenceException.
            regelstrecke.Applikation = Me.BauTeile.clsRegelstreckeElemente.AppLast.AppLastFall4_Abtrieb.AppType
            regelstrecke.SonderAbtriebswelle = Me.Sonderwelle?.ToV4

            ' The drive-side value selects the drive-side load case mode. Every other
            ' LastDynamikSeite value falls to the output-side mode.
            If Me.BauTeile.clsRegelstreckeElemente.AppLast.AppLastFall123.LastDynamikSeite = Mappings.eLastDynamikSeiten.eAntrieb_Seite Then
                regelstrecke.Lastfall = Me.BauTeile.clsRegelstreckeElemente.AppLast.LastFallMode_Antrieb
            Else
                regelstrecke.Lastfall = Me.BauTeile.clsRegelstreckeElemente.AppLast.LastFallMode_Abtrieb
            End If

            'Last
            regelstrecke.Last = Me.BauTeile.clsRegelstreckeElemente.AppLast.GetLastObjekteV4

            'Verbindungselemente
            Dim verbelem1 = Me.BauTeile.clsRegelstreckeElemente.VerbindungsElement_Motor_Getriebe.ToV4
            Dim verbelem2 = Me.BauTeile.clsRegelstreckeElemente.VerbindungsElement_Getriebe_Last.ToV4
            ' The constructor takes the motor-to-gear element first and the gear-to-load element
            ' second.
            regelstrecke.Verbindungselemente = New V4.Regelstrecke.Verbindungselemente(verbelem1, verbelem2)

            'Umgebungsbedingungen
            regelstrecke.Umgebungsbedingungen = Me.Umgebung.Umgebungsbedingungen.ToV4

            Return regelstrecke

        End Function

        ''' <summary>
        ''' XmlIgnore keeps this derived key out of the serialized file; only the Getriebe ID is
        ''' stored.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()>
        Private ReadOnly Property GetriebeProduktSchluessel As String
            Get
                ' A gear ID of 0 means no gear, so the key is Nothing. Any other ID must exist in
                ' the CSV table, or the lookup throws.
                If Me.Getriebe = 0 Then
                    Return Nothing
                Else
                    Return GetriebeID_Produktschluessel.Get(Me.Getriebe)
                End If
            End Get
        End Property

    End Class
End Namespace
