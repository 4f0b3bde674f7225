' Holds the customer motor list stored in ".emox" files, with the V4_2 EigeneMotoren class as the
' base type argument.
Namespace V4_3.Regelstrecke.EigeneMotoren
  Public Class EigeneMotoren
    Inherits UpgradableNorrovioFile(Of V4_2.Regelstrecke.EigeneMotoren.EigeneMotoren)

    Public Sub New()
      ' Starts with an empty list, so Motoren is not Nothing right after parameterless
      ' construction.
      Me.New(New List(Of CustomerMotor))
    End Sub

    Public Sub New(motoren As List(Of CustomerMotor))
      Me.Motoren = motoren
    End Sub

    Public Overrides ReadOnly Property FileExtension As String
      Get
        Return "emox"
      End Get
    End Property

    Public Property Motoren As List(Of CustomerMotor)
  End Class
End Namespace
