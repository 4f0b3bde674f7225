' Forms the root of a V4 rsdx file as a list of Regelstrecke objects, and it upgrades a V3 file by
' converting that file's single Regelstrecke.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Serialization.V3.Regelstrecke

Namespace V4.Regelstrecke
  Public Class NORROVIOData
    Inherits UpgradableNorrovioFile(Of NORROVIO.Serialization.V3.Regelstrecke.Regelstrecke)

    ''' <summary>
    ''' Chains to the list constructor with an empty list, so Regelstrecken starts as an empty list
    ''' rather than Nothing.
    ''' </summary>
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

    Public Property Regelstrecken As System.Collections.Generic.List(Of Regelstrecke)

    Public Overrides Sub FillFromPreviousVersion(previousVersion As NORROVIO.Serialization.V3.Regelstrecke.Regelstrecke)
      ' Replaces any existing list with one that holds only the converted V3 Regelstrecke.
      Me.Regelstrecken = New List(Of Regelstrecke) From {previousVersion.ToV4()}
    End Sub
  End Class
End Namespace
