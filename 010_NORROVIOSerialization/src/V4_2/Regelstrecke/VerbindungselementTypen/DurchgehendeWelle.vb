' Serialized DurchgehendeWelle connection element: two unit values that feed the model's Jk and C,
' plus an optional GesamtSystem object.
Namespace V4_2.Regelstrecke.VerbindungselementTypen

    Public Class DurchgehendeWelle
        Inherits Verbindungselement

#Region "Constructors"

        Public Sub New()
        End Sub

#End Region 'Constructors

#Region "Properties"

        ''' <summary>
        ''' Fixed at DurchgehendeWelle so that Verbindungselement.ToDriveControl picks the matching
        ''' builder. It has no setter and is not read from XML.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle

        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        ''' <summary>
        ''' Spelled with an umlaut and feeds Jk. Not to be confused with the GesamtSystem property
        ''' spelled with ae below.
        ''' </summary>
        Public Property MassenträgheitGesamtsystem As TechnischerWert

        Public Property Verdrehsteifigkeit As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

#End Region 'Properties

#Region "Conversion"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)
        End Function

#End Region 'Conversion

    End Class

End Namespace
