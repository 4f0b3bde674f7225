Namespace V4_1.Regelstrecke
''' <summary>
''' One drive train in format 4.1. Applikation and Lastfall are nullable here; 4.2 fills in
''' defaults for missing values.
''' </summary>
Public Class Regelstrecke
    Inherits EntityBase

    Public Property Titel As String
    Public Property Kommentar As String
    Public Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation?
    Public Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall?
    Public Property GetriebeProduktschlüssel As String
    Public Property SonderAbtriebswelle As SonderAbtriebswelle
    Public Property MotorID As Integer?
    Public Property CustomerMotor As EigeneMotoren.CustomerMotor
    Public Property Last As List(Of LastObjekt)
    Public Property Verbindungselemente As Verbindungselemente
    Public Property Umgebungsbedingungen As Umgebungsbedingungen

End Class

''' <summary>
''' A .rsdx file of format 4.1: a list of drive trains, upgraded from a format 4 file.
''' </summary>
Public Class NORROVIOData
    Inherits UpgradableNorrovioFile(Of V4.Regelstrecke.NORROVIOData)

    Public Sub New()
        Me.New(New List(Of Regelstrecke))
    End Sub

    Public Sub New(regelstrecken As List(Of Regelstrecke))
        Me.Regelstrecken = regelstrecken
    End Sub

    Public Overrides ReadOnly Property FileExtension As String
        Get
            Return "rsdx"
        End Get
    End Property

    Public Property Regelstrecken As List(Of Regelstrecke)

    Public Overrides Sub FillFromPreviousVersion(previousVersion As V4.Regelstrecke.NORROVIOData)
        Me.Regelstrecken = previousVersion.Regelstrecken.Select(Function(r) r.ToV4_1()).ToList()
    End Sub
End Class
End Namespace
