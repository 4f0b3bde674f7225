' Fixes the integer value behind each option of the V3 mapping enums, mostly counting from 0 but
' with several exceptions below. When enums are written as integers rather than strings, these
' numbers are what a file holds, so renumbering an option changes how any value already stored for
' it is read.
Option Strict On

Namespace V3.Regelstrecke.Mappings


    ''' <remarks></remarks>
    Public Enum LastFallMode
        eFall1 = 0
        eFall2 = 1
        eFall3 = 2
        eFall4 = 3
    End Enum


    ''' <remarks></remarks>
    Public Enum eBetriebsDauerEingabeTyp
        e_BetriebZeit = 0
        e_AnzahlZyklen = 1
    End Enum

    ''' <remarks></remarks>
    Public Enum eStopZyklusType
        ''' <summary>
        ''' e_n is 2 and e_n_minus_1 is 1, so the declared order runs opposite to the numeric order
        ''' and neither member is 0.
        ''' </summary>
        e_n = 2
        e_n_minus_1 = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum eKurbelStartPos
        ''' <summary>
        ''' The two start positions are +1 and -1 rather than 0-based, so an enum left at its
        ''' default 0 matches neither.
        ''' </summary>
        eKurbel_Oben = 1
        eKurbel_unten = -1
    End Enum


    ''' <remarks></remarks>
    Public Enum eNORROVIOAppType
        ''' <summary>
        ''' Application types start at 1, unlike most enums here, so a default value of 0 names no
        ''' application type.
        ''' </summary>
        eAllgLast = 1
        eDrehtisch = 2
        eSpindel = 3
        eRitzelZahnstange = 4
        eRiemen = 5
        eFoerderband = 6
        eSchubkurbel = 7
        eWicklerZentrum = 8
        eWicklerOberflaeche = 9
    End Enum

    ''' <remarks></remarks>
    Public Enum eLastDynamikSeiten
        eAntrieb_Seite = 0
        eAbtrieb_Seite = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum eWickelRichtungType
        eAufwickeln = 0
        eAbwickeln = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum eWickelArtType
        eBand = 0
        eSpule = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum eDynamicType
        eRotation = 0
        eLinear = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum BeschlRegelID
        ''' <summary>
        ''' Values jump from 0 to 12 and 13, so they cannot be used as consecutive indices.
        ''' </summary>
        AValues = 0
        R1_2 = 12
        R1_3 = 13
    End Enum


    ''' <remarks></remarks>
    Public Enum BeschleunigungType_ID
        eSTART = 0
        eENDE = 1
    End Enum


    ''' <remarks></remarks>
    Public Enum InputType_ID
        ZEIT_GESCHW = 0
        WEG_GESCHW = 1
        ZEIT_WEG = 2
    End Enum


    ''' <remarks></remarks>
    Public Enum ProfileType_ID
        PAUSE = 0
        KONST_GESCHW = 1
        LINEAR = 2
        VAJ = 3
        SUBSEGMENT = 4
        SINUS = 5
        GENSINUS = 6
        MODSINUS = 7
        MODTRAPEZ = 8
        POLYNOM3o = 9
        POLYNOM5o = 10
        POLYNOM7o = 11
    End Enum


    ''' <remarks></remarks>
    Public Enum RuckInputType_ID
        SKURVEPROZ = 0
        RMAX = 1
    End Enum


End Namespace
