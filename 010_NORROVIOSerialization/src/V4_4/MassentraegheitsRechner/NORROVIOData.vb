Imports NORROVIO.DriveControl.Rechner.Mtr.Data

Namespace V4_4.MassentraegheitsRechner

''' <summary>
''' Root object of an mtrx file. It upgrades from the V4_3 NORROVIOData.
''' </summary>
Public Class NORROVIOData
    Inherits UpgradableNorrovioFile(Of V4_3.MassentraegheitsRechner.NORROVIOData)

    '---------- Controls + Properties ----------

    Public Sub New()
        ' Starts with an empty GesamtSystem; its EinzelkoerperListe stays Nothing until set.
        MyClass.New(New GesamtSystem)
    End Sub


    Public Sub New(gesamtSystem As GesamtSystem)
        Me.GesamtSystem = gesamtSystem
    End Sub

    Public Overrides ReadOnly Property FileExtension As String
        Get
            Return "mtrx"
        End Get
    End Property

    Public Property GesamtSystem As GesamtSystem


End Class

End Namespace
