' Holds the V4 XML form of the belt drive load values, process torque and load inertia. ToV4_1
' copies both into a new V4_1 Riemen.Last, converting each through its own ToV4_1.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.Riemen

  <XmlType("Riemen.Last")>
  Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Last

    Public Property Prozessmoment As TechnischerWert
    Public Property MassenträgheitLast As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.Riemen.Last() With {
        .Prozessmoment = Prozessmoment.ToV4_1,
        .MassenträgheitLast = MassenträgheitLast.ToV4_1
        }
    End Function
  End Class

End Namespace
