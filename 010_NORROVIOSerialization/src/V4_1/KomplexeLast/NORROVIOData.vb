' Version 4.1 file wrapper for a complex load, saved with the lpdx extension. It is upgraded from
' the V4 file by converting that file's KomplexeLast.
Namespace V4_1.KomplexeLast
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4.KomplexeLast.NORROVIOData)


        Public Sub New()
            ' The parameterless constructor passes Nothing to the other constructor, so
            ' KomplexeLast stays empty until it is assigned or filled.
            Me.New(Nothing)
        End Sub

        Public Sub New(komplexeLast As Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
            Me.KomplexeLast = komplexeLast
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "lpdx"
            End Get
        End Property

        Public Property KomplexeLast As Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast


        Public Overrides Sub FillFromPreviousVersion(previousVersion As V4.KomplexeLast.NORROVIOData)
            ' The null-conditional call turns a V4 file without a load into Nothing instead of
            ' throwing.
            Me.KomplexeLast = previousVersion.KomplexeLast?.ToV4_1
        End Sub
    End Class
End Namespace
