' Holds one side's motion profile: four values plus flags marking which of them the user entered.
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace V3.Regelstrecke.AppLast
    Public Class Dynamic_Antrieb_Abtrieb
        Public Property DynamicTyp As Mappings.eDynamicType
        Public Property InputZeit As Boolean
        Public Property InputWeg As Boolean
        Public Property InputGeschw As Boolean
        Public Property InputBeschl As Boolean
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert
        Public Property Geschwindigkeit As TechnischerWert
        Public Property Beschleunigung As TechnischerWert

        ''' <summary>
        ''' The four input flags are reduced by the helper to one V4 selection; Weg is written to
        ''' Strecke and Geschwindigkeit to Drehzahl.
        ''' </summary>
        Public Function ToV4() As Serialization.V4.Regelstrecke.LastObjekte.Dynamik
            Return New V4.Regelstrecke.LastObjekte.Dynamik With {
                    .DynamikAuswahl = Dynamik.Helper.GetDynamikAuswahl(InputZeit, InputWeg, InputGeschw, InputBeschl),
                .Zeit = Zeit.ToV4,
                .Strecke = Weg.ToV4,
                .Drehzahl = Geschwindigkeit.ToV4,
                .Beschleunigung = Beschleunigung.ToV4
            }
        End Function
    End Class

End Namespace
