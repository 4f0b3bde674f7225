' Fixed catalogue of four materials, each with an ID, name, language code and density. The list is
' built on the first read of Alle and then kept in a shared field. Finde searches that same list
' by ID. The private constructor means the class is used only through its shared members.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Rechner.Mtr
    Public Class MaterialProvider

        Private Sub New()
        End Sub

#Region "Properties"

        ''' <summary>
        ''' Gibt alle definierten Materialen in einem gecacheten Enumerable zurueck.
        ''' </summary>
        Public Shared ReadOnly Property Alle() As IEnumerable(Of Material)
            Get
                ' Built only on the first read; every later read returns the same cached list.
                If _cachedDefinitionen Is Nothing Then InitialisiereCachedMaterialien()
                Return _cachedDefinitionen
            End Get
        End Property

        ''' <summary>
        ''' Gibt das gesuchte Materialelement oder null zurueck.
        ''' </summary>
        ''' <param name="materialId">
        ''' Eindeutige ID des gesuchten Materials.
        ''' </param>
        Public Shared Function Finde(ByVal materialId As DriveControl.Rechner.Mtr.Enums.Material) As Material
            ' Returns Nothing when no entry has the ID. It throws if two entries share one, but
            ' each ID occurs once in the list.
            Return Alle.SingleOrDefault(Function(mat) mat.MaterialID = materialId)
        End Function
#End Region

#Region "Initialisierung"

        Private Shared Sub InitialisiereCachedMaterialien()
            ' Sonstiges carries density 0, unlike the three named metals.
            _cachedDefinitionen = New List(Of Material) From
            {
              New Material() With {.MaterialID = DriveControl.Rechner.Mtr.Enums.Material.Aluminium, .Bezeichnung = "Aluminium", .SprachCode = "norrovio_Aluminium", .Dichte = 2700D},
              New Material() With {.MaterialID = DriveControl.Rechner.Mtr.Enums.Material.Guss, .Bezeichnung = "Guß", .SprachCode = "norrovio_Guss", .Dichte = 7400D},
              New Material() With {.MaterialID = DriveControl.Rechner.Mtr.Enums.Material.Stahl, .Bezeichnung = "Stahl", .SprachCode = "norrovio_Stahl", .Dichte = 7850D},
              New Material() With {.MaterialID = DriveControl.Rechner.Mtr.Enums.Material.Sonstiges, .Bezeichnung = "Sonstiges", .SprachCode = "norrovio_Sonstiges", .Dichte = 0D}
            }
        End Sub

#End Region

#Region "Felder"

        ''' <summary>
        ''' Stays Nothing until Alle is first read.
        ''' </summary>
        Private Shared _cachedDefinitionen As IEnumerable(Of Material)

#End Region

    End Class
End Namespace
