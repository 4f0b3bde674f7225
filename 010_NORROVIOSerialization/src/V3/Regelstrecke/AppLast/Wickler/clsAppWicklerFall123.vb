' Holds the winder load-case values of the old data model as measured values, enums and two
' integers. clsNORROVIOWickler reads them once per conversion and spreads them over several V4
' winder load objects.
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings

Namespace V3.Regelstrecke.AppLast.Wickler

    ''' <summary>
    ''' Winder load case from the old data model. clsNORROVIOWickler.AddApplikationLastobjekte reads
    ''' these values and maps them to the V4 winder load objects.
    ''' </summary>
    Public Class clsAppWicklerFall123
        Inherits LastFall123

        ''' <summary>
        ''' Becomes the axial load application point of the V4 application object.
        ''' </summary>
        Public Property TW_x2 As TechnischerWert
        Public Property TW_Eta As TechnischerWert
        Public Property TW_Alpha As TechnischerWert
        Public Property WickelArt As eWickelArtType
        Public Property WickelRichtung As eWickelRichtungType
        Public Property TW_DwK As TechnischerWert
        Public Property TW_Dst As TechnischerWert
        Public Property TW_JwK As TechnischerWert
        Public Property TW_mwK As TechnischerWert
        Public Property TW_Fs As TechnischerWert
        Public Property TW_Fz As TechnischerWert
        Public Property TW_Bb As TechnischerWert
        Public Property TW_S As TechnischerWert
        Public Property TW_Roh As TechnischerWert
        Public Property TW_Dtr As TechnischerWert
        Public Property TW_JTr As TechnischerWert
        ''' <summary>
        ''' Integer count of transport rollers; during mapping it is converted to Double and wrapped
        ''' in a TechnischerWert, so 3 becomes 3.0.
        ''' </summary>
        Public Property nTr As Integer
        Public Property TW_Dend As TechnischerWert
        ''' <summary>
        ''' Passed as the check state together with TW_Dend, so the end diameter keeps its on/off
        ''' flag.
        ''' </summary>
        Public Property Dend_Active As Boolean
        Public Property StopZyklusTyp As eStopZyklusType
        Public Property AnzahlLastZyklen As Integer
        ''' <summary>
        ''' TW_DA, TW_JA and TW_mA are only read when the output application type is the surface
        ''' winder.
        ''' </summary>
        Public Property TW_DA As TechnischerWert
        Public Property TW_JA As TechnischerWert
        Public Property TW_mA As TechnischerWert

    End Class

End Namespace
