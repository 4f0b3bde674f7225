' Reads the process command line once, as the shared fields initialize, and exposes the results as
' read-only flags and the path of a file to open. Options are found by a case-insensitive search
' for "/name" anywhere in the raw command line. The file path is the first argument after the
' executable, kept only if that file exists.
Imports System.IO

Public Class CommandLine
    ''' <summary>
    ''' Shared initializers run on first use of the class, so every value stays fixed for the life
    ''' of the process.
    ''' </summary>
    Private Shared _Regelstreckendatei As String = GetRegelstreckenDatei()

    Private Shared _Adminmodus As Boolean = OptionSpecified("admin")
    Private Shared _Expertenmodus As Boolean = OptionSpecified("expert")
    Private Shared _LizenzierungIgnorieren As Boolean = OptionSpecified("iWantPancakes")
    ''' <summary>
    ''' Inverted: the gearboxes load unless /noFensaniaGetriebe is given.
    ''' </summary>
    Private Shared _FensaniaGetriebeLaden As Boolean = Not OptionSpecified("noFensaniaGetriebe")
    Private Shared _KeepDatabaseHeader As Boolean = OptionSpecified("keepDatabaseHeader")
    Private Shared _SkipStartBildschirm As Boolean = OptionSpecified("skipStart")

    Public Shared ReadOnly Property Regelstreckendatei As String
        Get
            Return _Regelstreckendatei
        End Get
    End Property

    Public Shared ReadOnly Property Adminmodus As Boolean
        Get
            Return _Adminmodus
        End Get
    End Property

    Public Shared ReadOnly Property Expertenmodus As Boolean
        Get
            Return _Expertenmodus
        End Get
    End Property

    Public Shared ReadOnly Property SkipStartBildschirm As Boolean
        Get
            Return _SkipStartBildschirm
        End Get
    End Property

    Public Shared ReadOnly Property LizenzierungIgnorieren As Boolean
        Get
            Return _LizenzierungIgnorieren
        End Get
    End Property

    Public Shared ReadOnly Property FensaniaGetriebeLaden As Boolean
        Get
            Return _FensaniaGetriebeLaden
        End Get
    End Property

    Public Shared ReadOnly Property KeepDatabaseHeader As Boolean
        Get
            Return _KeepDatabaseHeader
        End Get
    End Property

    Private Shared Function OptionSpecified(argument As String) As Boolean
        ' This is a substring match, so "/ADMIN" counts as admin and "/skipStartNow" still sets
        ' skipStart.
        Return System.Environment.CommandLine.IndexOf($"/{argument}", StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    Private Shared Function GetRegelstreckenDatei() As String
        ' With no argument ElementAtOrDefault yields Nothing, for which File.Exists returns False,
        ' so the result is Nothing; a directory path also returns Nothing.
        Dim dateiPfad = System.Environment.GetCommandLineArgs.ElementAtOrDefault(1)

        If File.Exists(dateiPfad) Then
            Return dateiPfad
        Else
            Return Nothing
        End If
    End Function

End Class
