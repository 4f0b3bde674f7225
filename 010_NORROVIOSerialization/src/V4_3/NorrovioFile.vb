Namespace V4_3
    ''' <summary>
    ''' Basisklasse für NORROVIO-Dateien (*.mdl, *.par, usw).
    ''' </summary>
    Public MustInherit Class NorrovioFile
        Inherits NorrovioFileBase

        ''' <summary>
        ''' Die Versionsnummer des NORROVIO-Datenmodells,
        ''' mit dem eine NORROVIO-Datei serialisiert wurde
        ''' </summary>
        ''' <value>
        ''' <example>4.3</example>
        ''' </value>
        ''' <remarks>
        ''' Muss manuell gesetzt werden wenn sich das Datenmodell ändert
        ''' </remarks>
        ''' <historyAdded>
        ''' 25.03.2015
        ''' </historyAdded>
        Public Overrides ReadOnly Property ModelVersion() As Double
            Get
                ' Every V4_3 file type shares this value through inheritance, and as a Double, 4.3
                ' is held only approximately.
                Return 4.3
            End Get
        End Property
    End Class
End Namespace
