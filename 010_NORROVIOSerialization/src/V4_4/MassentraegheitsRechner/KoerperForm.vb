' Abstract base for the six shape classes, linking the XML layout to the DriveControl entities.
' Its XmlInclude list lets XmlSerializer write and read any of them wherever a property is typed
' as KoerperForm. AusEntitaetEinlesen turns an entity into the matching shape by its FormTyp, and
' each shape's InEntitaetLaden converts it back.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization
Imports Entity = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports MtrEnums = NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner.Formen

Namespace V4_4.MassentraegheitsRechner
''' <summary>
''' A new shape class must be added here too, or XmlSerializer cannot handle it behind a
''' KoerperForm-typed property.
''' </summary>
<XmlInclude(GetType(Formen.AllgemeineTraegheit)),
XmlInclude(GetType(Formen.Kegelstumpf)),
XmlInclude(GetType(Formen.Kugel)),
XmlInclude(GetType(Formen.Quader)),
XmlInclude(GetType(Formen.HorizontalerZylinder)),
XmlInclude(GetType(Formen.VertikalerZylinder))>
Public MustInherit Class KoerperForm
    Inherits UpgradableEntity



    '---------- Controls + Properties ----------

    Public MustOverride ReadOnly Property FormTyp() As MtrEnums.Koerperform
    Public MustOverride Function InEntitaetLaden() As Entity.KoerperForm

    Public Overrides Function GetPreviousEntityType() As Type
        Return GetType(V4_3.MassentraegheitsRechner.KoerperForm)
    End Function

#Region "Konverter"

    Public Shared Function AusEntitaetEinlesen(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm) As KoerperForm

        ' Each shape's entity constructor also checks the entity's class, so a FormTyp that
        ' disagrees with the class throws TypeAccessException.
        Select Case entitaet.FormTyp
            Case MtrEnums.Koerperform.AllgemeineTraegheit
                Return New Formen.AllgemeineTraegheit(entitaet)
            Case MtrEnums.Koerperform.HorizontalerZylinder
                Return New Formen.HorizontalerZylinder(entitaet)
            Case MtrEnums.Koerperform.Kegelstumpf
                Return New Formen.Kegelstumpf(entitaet)
            Case MtrEnums.Koerperform.Kugel
                Return New Formen.Kugel(entitaet)
            Case MtrEnums.Koerperform.Quader
                Return New Formen.Quader(entitaet)
            Case MtrEnums.Koerperform.VertikalerZylinder
                Return New Formen.VertikalerZylinder(entitaet)
        End Select

        ' Reached only for a FormTyp with no case above.
        Throw New UnhandledEnumValueException(DirectCast(entitaet.FormTyp, [Enum]))

    End Function

#End Region

End Class

End Namespace
