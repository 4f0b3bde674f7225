' Holds the dynamics settings of a load: a selection value plus time, distance, speed and
' acceleration. It can be upgraded from the V4_4 Dynamik type.
Namespace V5.Regelstrecke.LastObjekte

    Public Class Dynamik : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Dynamik
            End Get
        End Property

        ''' <summary>
        ''' This enum comes from the DriveControl load model, so its members must stay compatible
        ''' with the values stored in existing files.
        ''' </summary>
        Public Property DynamikAuswahl As DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl
        Public Property Zeit As TechnischerWert
        Public Property Strecke As TechnischerWert
        Public Property Drehzahl As TechnischerWert
        Public Property Beschleunigung As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Dynamik)
        End Function

    End Class

End Namespace
