' Abstract base for the shapes of a body. Each shape reports its form type and builds its library
' entity, and AusEntitaetEinlesen goes the other way, choosing the shape class from the entity's
' FormTyp.
Imports System.Xml.Serialization

Namespace V4_2.MassentraegheitsRechner

    ''' <summary>
    ''' XmlSerializer needs these entries to write and read a KoerperForm property as its concrete
    ''' shape. A new shape class needs an entry here as well as a case in AusEntitaetEinlesen.
    ''' </summary>
    <XmlInclude(GetType(Formen.AllgemeineTraegheit))>
    <XmlInclude(GetType(Formen.Kegelstumpf))>
    <XmlInclude(GetType(Formen.Kugel))>
    <XmlInclude(GetType(Formen.Quader))>
    <XmlInclude(GetType(Formen.HorizontalerZylinder))>
    <XmlInclude(GetType(Formen.VertikalerZylinder))>
    Public MustInherit Class KoerperForm
        Inherits UpgradableEntity

#Region " Property "

        ''' <summary>
        ''' Einzelkoerper.InEntitaetLaden writes this value into the entity's Koerperform.
        ''' </summary>
        Public MustOverride ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform

#End Region

#Region " Methods "

        Public MustOverride Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm

#End Region

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.MassentraegheitsRechner.KoerperForm)
        End Function

        Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm) As KoerperForm

            ' Dispatches on the entity's FormTyp, not on its runtime type; each shape constructor
            ' checks the type again and raises TypeAccessException on a mismatch.
            Select Case entitaet.FormTyp

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
                    Return New Formen.AllgemeineTraegheit(entitaet)

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
                    Return New Formen.HorizontalerZylinder(entitaet)

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.KEGELSTUMPF
                    Return New Formen.Kegelstumpf(entitaet)

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.KUGEL
                    Return New Formen.Kugel(entitaet)

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.QUADER
                    Return New Formen.Quader(entitaet)

                Case DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
                    Return New Formen.VertikalerZylinder(entitaet)

                Case Else
                    ' Any form value without a case here raises UnhandledEnumValueException.
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(entitaet.FormTyp)
            End Select

        End Function
    End Class
End Namespace
