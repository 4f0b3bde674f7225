Imports System.Runtime.CompilerServices
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings

Namespace Extensions
''' <summary>
''' Since format 4 the input type of a time interval is saved as three flags: which two of time,
''' distance and speed the user entered. These give the flags for an input type.
''' </summary>
Public Module EingabetypExtensions
    <Extension()>
    Public Function AuswahlZeit(eingabetyp As ZeitWegGeschwEingabetyp) As Boolean
        Return eingabetyp = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit OrElse eingabetyp = ZeitWegGeschwEingabetyp.ZeitWeg
    End Function

    <Extension()>
    Public Function AuswahlWeg(eingabetyp As ZeitWegGeschwEingabetyp) As Boolean
        Return eingabetyp = ZeitWegGeschwEingabetyp.WegGeschwindigkeit OrElse eingabetyp = ZeitWegGeschwEingabetyp.ZeitWeg
    End Function

    <Extension()>
    Public Function AuswahlGeschwindigkeit(eingabetyp As ZeitWegGeschwEingabetyp) As Boolean
        Return eingabetyp = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit OrElse eingabetyp = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
    End Function

    ''' <summary>
    ''' The version 3 input type has the same three values in the same order.
    ''' </summary>
    <Extension()>
    Public Function AuswahlZeit(eingabetyp As InputType_ID) As Boolean
        Return CType(eingabetyp, ZeitWegGeschwEingabetyp).AuswahlZeit()
    End Function

    <Extension()>
    Public Function AuswahlWeg(eingabetyp As InputType_ID) As Boolean
        Return CType(eingabetyp, ZeitWegGeschwEingabetyp).AuswahlWeg()
    End Function

    <Extension()>
    Public Function AuswahlGeschwindigkeit(eingabetyp As InputType_ID) As Boolean
        Return CType(eingabetyp, ZeitWegGeschwEingabetyp).AuswahlGeschwindigkeit()
    End Function
End Module
End Namespace
