Namespace V4_4

  ''' <summary>
  ''' Base class for all entities of this schema
  ''' </summary>
  Public Class EntityBase
    Inherits UpgradeInfoBase

    ''' <inheritdoc />
    ''' <remarks>This implemented the ModelVersion property according to the solid type schema</remarks>
    Public Overrides ReadOnly Property ModelVersion As Double
      Get
        ' Entities deriving from this base report model version 4.4, matching this namespace.
        Return 4.4
      End Get
    End Property
  End Class
End Namespace
