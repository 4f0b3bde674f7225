' Holds a list of customer motors as a versioned file type whose base class is given the 4.3 form
' of the same file, and which reports "emox" as its extension.
Imports System.ComponentModel
Imports System.Resources
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.Utilities

Namespace V4_4.Regelstrecke.EigeneMotoren
Public Class EigeneMotoren
    Inherits UpgradableNorrovioFile(Of V4_3.Regelstrecke.EigeneMotoren.EigeneMotoren)

    ''' <summary>
    ''' The parameterless constructor starts with an empty list, so Motoren is never Nothing after a
    ''' default construction such as XML deserialization.
    ''' </summary>
    Public Sub New()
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
