' Holds one complex load for a file with the extension lpdx and names the V4_4 NORROVIOData as its
' predecessor; its model version, 4.4, comes from the inherited V4_4 file base.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V4_4.KomplexeLast
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums
Namespace V5.KomplexeLast
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_4.KomplexeLast.NORROVIOData)

        Public Overrides ReadOnly Property FileExtension() As String

            Get
                ' Given without a leading dot.
                Return "lpdx"
            End Get
        End Property

        Public Property KomplexeLast As V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast

        Public Sub New()
            ' The parameterless form leaves KomplexeLast as Nothing until it is assigned.
            Me.New(Nothing)
        End Sub
        Public Sub New(komplexeLast As V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
            Me.KomplexeLast = komplexeLast
        End Sub

    End Class
End Namespace
