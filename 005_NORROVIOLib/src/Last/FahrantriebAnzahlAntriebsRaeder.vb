' Provides a fixed catalog of seven drive-wheel configurations, each pairing two integer counts
' with a drive type and a setting from Einstellungen. GetFahrantriebAnzahlAntriebsRaeder is the
' only public entry point; it calls one private factory per entry and gathers the results in a
' list. Each factory hard-codes its four values and passes them to the constructor, which simply
' stores them. Nothing is cached or shared, so every call yields new objects.
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace Last
Public Class FahrantriebAnzahlAntriebsRaeder

    ''' <summary>
    ''' Builds a new list of new objects on each call, so a caller that edits the list or an entry's
    ''' settable properties does not change what later calls return. Entries keep a fixed order:
    ''' Direkt21, Direkt22, Direkt22B, Direkt24, Gefedert24, MecanumLinks40, MecanumRechts40.
    ''' </summary>
    Public Shared Function GetFahrantriebAnzahlAntriebsRaeder() As List(Of FahrantriebAnzahlAntriebsRaeder)
        Return New List(Of FahrantriebAnzahlAntriebsRaeder) From {
           GetDirekt21(),
           GetDirekt22(),
           GetDirekt22B(),
           GetDirekt24(),
           GetGefedert24(),
           GetMecanumLinks40(),
           GetMecanumRechts40()
        }
    End Function

    ''' <summary>
    ''' In each factory, the two digits at the end of the setting name match the two counts passed.
    ''' For example, Direkt21 gets Nr 2 and Nrg 1.
    ''' </summary>
    Private Shared Function GetDirekt21() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(2,
                                                   1,
                                                   Einstellungen.FahrantriebTyp.Direkt,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.Direkt21
                                                   )
    End Function
    Private Shared Function GetDirekt22() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(2,
                                                   2,
                                                   Einstellungen.FahrantriebTyp.Direkt,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.Direkt22
                                                   )
    End Function
    ''' <summary>
    ''' Same counts and drive type as GetDirekt22. Only the setting Direkt22B tells these two
    ''' entries apart, so anything that must distinguish them has to use that setting, not the
    ''' counts.
    ''' </summary>
    Private Shared Function GetDirekt22B() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(2,
                                                   2,
                                                   Einstellungen.FahrantriebTyp.Direkt,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.Direkt22B
                                                   )
    End Function
    Private Shared Function GetDirekt24() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(2,
                                                   4,
                                                   Einstellungen.FahrantriebTyp.Direkt,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.Direkt24
                                                   )
    End Function
    ''' <summary>
    ''' Same counts as GetDirekt24; only the drive type Gefedert and the setting Gefedert24 set this
    ''' entry apart.
    ''' </summary>
    Private Shared Function GetGefedert24() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(2,
                                                   4,
                                                   Einstellungen.FahrantriebTyp.Gefedert,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.Gefedert24
                                                   )
    End Function
    ''' <summary>
    ''' Both Mecanum entries use Nr 4 and Nrg 0. The Direkt and Gefedert entries all use Nr 2 and an
    ''' Nrg of 1, 2 or 4.
    ''' </summary>
    Private Shared Function GetMecanumLinks40() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(4,
                                                   0,
                                                   Einstellungen.FahrantriebTyp.MecanumLinks,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.MecanumLinks40
                                                   )
    End Function
    ''' <summary>
    ''' Differs from GetMecanumLinks40 only in its drive type and setting.
    ''' </summary>
    Private Shared Function GetMecanumRechts40() As FahrantriebAnzahlAntriebsRaeder
        Return New FahrantriebAnzahlAntriebsRaeder(4,
                                                   0,
                                                   Einstellungen.FahrantriebTyp.MecanumRechts,
                                                   Einstellungen.FahrantriebAnzahlAntriebsraederTyp.MecanumRechts40
                                                   )
    End Function

    ''' <summary>
    ''' Stores the arguments unchanged, with no range or consistency check tying the counts to the
    ''' drive type or setting, so any combination can be built outside the factories.
    ''' </summary>
    Public Sub New(nr As Integer, nrg As Integer, fahrantriebTyp As Einstellungen.FahrantriebTyp, fahrantriebAnzahlAntriebsraederTyp As Einstellungen.FahrantriebAnzahlAntriebsraederTyp)
        Me.Nr = nr
        Me.Nrg = nrg
        Me.FahrantriebTyp = fahrantriebTyp
        Me.FahrantriebAnzahlAntriebsraederTyp = fahrantriebAnzahlAntriebsraederTyp
    End Sub

    ''' <summary>
    ''' Holds the first constructor argument, which is 2 or 4 in the catalog entries.
    ''' </summary>
    Public Property Nr As Integer

    ''' <summary>
    ''' Holds the second constructor argument, which is 0, 1, 2 or 4 in the catalog entries.
    ''' </summary>
    Public Property Nrg As Integer

    Public Property FahrantriebTyp As Einstellungen.FahrantriebTyp

    ''' <summary>
    ''' This is the only value that differs between every pair of catalog entries, so it is the one
    ''' to use when telling entries apart.
    ''' </summary>
    Public Property FahrantriebAnzahlAntriebsraederTyp As Einstellungen.FahrantriebAnzahlAntriebsraederTyp

End Class
End Namespace
