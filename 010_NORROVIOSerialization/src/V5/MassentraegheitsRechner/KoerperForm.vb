' Abstract base for the six body shapes: each subclass reports its Koerperform value and builds
' the matching library entity, while the shared factory picks the subclass for a given library
' entity. The XmlInclude attributes let XmlSerializer write and read a shape through a property
' typed KoerperForm, such as Einzelkoerper.Koerper.
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner.Formen
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner
    <System.Xml.Serialization.XmlInclude(GetType(AllgemeineTraegheit))>
    <System.Xml.Serialization.XmlInclude(GetType(Kegelstumpf))>
    <System.Xml.Serialization.XmlInclude(GetType(Kugel))>
    <System.Xml.Serialization.XmlInclude(GetType(Quader))>
    <System.Xml.Serialization.XmlInclude(GetType(HorizontalerZylinder))>
    <System.Xml.Serialization.XmlInclude(GetType(VertikalerZylinder))>
    Public MustInherit Class KoerperForm
        Inherits UpgradableEntity

        Public MustOverride ReadOnly Property FormTyp() As Z.Koerperform
        Public MustOverride Function InEntitaetLaden() As G.KoerperForm

        Protected Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' All shapes share one predecessor, the V4_4 KoerperForm; GesamtSystem creates the
        ''' concrete V5 shape itself during the upgrade.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.MassentraegheitsRechner.KoerperForm)
        End Function


        ''' <summary>
        ''' Dispatches on the entity's FormTyp value, not its runtime type; the chosen constructor
        ''' then checks the runtime type, so a mismatch throws TypeAccessException.
        ''' </summary>
        Public Shared Function AusEntitaetEinlesen(entitaet As G.KoerperForm) As KoerperForm
            Dim result As KoerperForm
            Select Case entitaet.FormTyp
                Case Z.Koerperform.AllgemeineTraegheit
                    result = New AllgemeineTraegheit(entitaet)
                Case Z.Koerperform.HorizontalerZylinder
                    result = New HorizontalerZylinder(entitaet)
                Case Z.Koerperform.Kegelstumpf
                    result = New Kegelstumpf(entitaet)
                Case Z.Koerperform.Kugel
                    result = New Kugel(entitaet)
                Case Z.Koerperform.Quader
                    result = New Quader(entitaet)
                Case Z.Koerperform.VertikalerZylinder
                    result = New VertikalerZylinder(entitaet)
                ' Any value outside the six shapes throws here instead of returning Nothing.
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(entitaet.FormTyp)
            End Select
            Return result
        End Function


    End Class
End Namespace
