' Stores a list of CustomerMotor entries as a serializable file with the extension emox that can
' be upgraded from the V4_4 EigeneMotoren type. The parameterless constructor starts with an empty
' list rather than Nothing.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.EigeneMotoren

    Public Class EigeneMotoren : Inherits UpgradableNorrovioFile(Of V4_4.Regelstrecke.EigeneMotoren.EigeneMotoren)

        Public Sub New()
            Me.New(New List(Of CustomerMotor)())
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
