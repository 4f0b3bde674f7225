Imports System.IO
Imports System.Globalization
Imports System.Resources
Imports System.Threading

Namespace Customization

    ''' <summary>
    ''' Sprachabhängige Ressourcen.
    ''' </summary>
    ''' <remarks>Alle beinhalteten Methudeen verwenden die voreingestellte Kultur.<br></br>
    ''' Die Meldungen können individuell angepasst werden. So kann die Updatemeldung nicht nur individualisiert dargestellt werden sondern erläutert aus welchem Grund und wem gegenüber das Update erstellt wurde.<br></br>
    ''' Die Individualisierung ist möglich indem der Kopf der Updatetabelle unter einem anderen Schlüssel angezeigt wird. Zum Beispiel die Überschrift 
    ''' "Applikation" unter "Produkt" und die Version "Files" unter "Modulversionen".<br></br>
    ''' Es können auch eigene Symbole verwendet werden. So können wenn gewünscht auch produktspezifische Icons herangezogen werden. Wichtig ist hier nur 
    ''' dass eine andere Symbolgrösse verwendet werden kann.<br></br>
    ''' Anhand der Spracheinstellung wird eine Ressource geladen. Ist die Sprache unbekannt oder wird eine bestimmte Sprache gewünscht, so kann dies durch 
    ''' Hinzufügen einer neuen Ressourcendatei erreicht werden. Die neue Datei trägt folgenden Namen: 
    ''' <pre>
    ''' &lt;Namen des Programms&gt;.&lt;Kennzeichen der Sprache&gt;.resx 
    ''' </pre>
    ''' Die, für die neue Datei, notwendigen Schlüsselwörter kann der Tabelle Update.resx entnommen werden.
    ''' </remarks>
    Public Class CustomizationManager : Implements IDisposable

#Region "Private Fields"

        ' Siehe Eigenschaft Location
        Private _location As String

        ' Siehe Eigenschaft Culture
        Private _culture As CultureInfo

        ' Die geladenen sprachabhängigen Ressourcen
        Private _resourceSet As ResourceSet

        ' Sprachabhängige Ressourcendateien, nach LCID
        Private _cultureFiles As Hashtable

#End Region

        ''' <summary>
        ''' Sprachabhängige Ressourcen werden automatisch initialisiert.
        ''' </summary>
        ''' <remarks>Als Voreinstellung wird das Programmverzeichnis verwendet. 
        ''' Es wird die Sprache der Kultur <c>CurrentUICulture</c> verwendet.</remarks>
        Friend Sub New()
            ' Wenn das Programm nun kopiert wird, 
            ' und wenn neben dem Updateprogramm auch 
            ' eine spezifische Updatesprache erwünscht ist. 
            Dim ctx As New UpdateEnvironment
            ' Location must be set before Name, because the Name setter looks up the file table
            ' that only the Location setter creates.
            Location = Path.GetDirectoryName(ctx.Location)

            ' Die Kultur wird zwar dauernd abgefragt, des wegen 
            ' sollte eine Zwischenspeicherung der spezifischen Daten vorhanden sein. 
            Name = Threading.Thread.CurrentThread.CurrentUICulture.Name

        End Sub

#Region "IDisposable Support"

        ''' <summary>Ressourcen freigeben.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' A second call finds Nothing and does nothing. After Dispose the Get methods fail,
            ' since _resourceSet is Nothing.
            If Not (_resourceSet Is Nothing) Then
                ' Die gegenwärtigen Daten freigeben.
                _resourceSet.Dispose()
                _resourceSet = Nothing
            End If

            ' Den Finalizer unterdrücken.
            GC.SuppressFinalize(Me)
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Culture - Siehe: System.Globalization.CultureInfo
        ''' </summary>
        ''' <value>Informationen Kulturspezifisch, Region, Sprache, Kalenderdaten.</value>
        Public ReadOnly Property Culture() As CultureInfo
            Get
                Return _culture
            End Get
        End Property

        ''' <summary>
        ''' Physikalischer Ordner, wo sich die Sprachdateien befinden.
        ''' </summary>
        ''' <value>Als Voreinstellung wird das Programmverzeichnis verwendet.</value>
        ''' <remarks>Die Eigenschaft <c>Name</c> wird neu initialisiert.</remarks>
        Public Property Location() As String
            Get
                Return _location
            End Get
            Set(ByVal Value As String)
                _location = Value
                ' Each assignment rebuilds the table from scratch but does not reload the texts;
                ' assign Name again to use the files of the new folder.
                _cultureFiles = New Hashtable

                ' Überprüfen ob spezifische Sprache der Update vorhanden ist.
                ' Formatbeispiel: update.en-gb.resx

                Dim LocalFileName As String
                Dim Culture As System.Globalization.CultureInfo
                ' For each installed culture the first file found wins, in this order:
                ' Update.<NAME>.resx, Update.<two-letter>.resx, Update.resx. For example, en-GB
                ' checks Update.EN-GB.resx, then Update.EN.resx.
                For Each Culture In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
                    ' The invariant culture has an empty name and gets no entry.
                    If Not String.IsNullOrEmpty(Culture.Name) Then
                        LocalFileName = Tools.AddDirSep(_location) & "Update." & Culture.Name.ToUpper & ".resx"
                        If IO.File.Exists(LocalFileName) Then
                            Tools.WriteLogInfo("Resdatei hinzufügen für: " & Culture.LCID.ToString & "  Datei: " & LocalFileName)
                            _cultureFiles(Culture.LCID) = LocalFileName
                        Else
                            ' Überprüfen welche Kultur des Programm vorhanden ist.
                            ' Formatbeispiel: update.im.resx
                            LocalFileName = Tools.AddDirSep(_location) & "Update." & Culture.TwoLetterISOLanguageName.ToUpper & ".resx"
                            If File.Exists(LocalFileName) Then
                                Tools.WriteLogInfo("Resdatei hinzufügen für: " & Culture.LCID.ToString & "  Datei: " & LocalFileName)
                                _cultureFiles(Culture.LCID) = LocalFileName
                            Else
                                ' Überprüfen ob eine Voreinstellung vorhanden ist.
                                ' Formatbeispiel: update.resx
                                LocalFileName = Tools.AddDirSep(_location) & "Update.resx"
                                If File.Exists(LocalFileName) Then
                                    ' The default file is entered under every culture's LCID, so
                                    ' when Update.resx exists, every installed culture, 1033
                                    ' included, finds a file.
                                    _cultureFiles(Culture.LCID) = LocalFileName

                                End If
                            End If
                        End If
                    End If
                Next Culture
            End Set
        End Property

        ''' <summary>
        ''' Name der spezifischen Sprache, welche angezeigt werden soll.<br></br>
        ''' Siehe: LCID.
        ''' </summary>
        ''' <value>Voreinstellung ist die Sprache des Betriebssystems.</value>
        ''' <remarks>Wenn der Name der Sprache unbekannt ist, so wird versucht Deutsch oder Englisch 
        ''' hier anzuzeigen. Ist aber überhaupt keine Sprachdatei vorhanden, so wird eine Ausnahme ausgelöst.</remarks>
        Public Property Name() As String
            Get
                ' Returns the two-letter name of the culture actually loaded, not the value
                ' assigned. "de-AT" can read back as "de", or as "en" after a fallback; the
                ' invariant culture reads as "iv".
                Return Culture.TwoLetterISOLanguageName
            End Get
            Set(ByVal Value As String)
                ' "IV" in any case selects the invariant culture, which has no file entry and so
                ' falls through to the fallbacks below.
                If Value.ToUpper = "IV" Then
                    ' Invariante Kultur.
                    _culture = CultureInfo.InvariantCulture
                Else
                    ' A neutral name becomes a specific culture, e.g. "de" gives de-DE; an unknown
                    ' name throws CultureNotFoundException.
                    _culture = CultureInfo.CreateSpecificCulture(Value)
                End If

                ' Überprüfen ob spezifische Kultur vorhanden ist.
                ' Formatbeispiel: update.en-gb.resx
                If _cultureFiles.ContainsKey(_culture.LCID) Then
                    _resourceSet = New ResXResourceSet(CStr(_cultureFiles(_culture.LCID)))
                    Return
                End If

                ' Überprüfen ob eine Vorreinstellung vorhanden ist.
                ' Formatbeispiel: update.resx
                If _cultureFiles.ContainsKey(1033) Then
                    _culture = New CultureInfo(1033)
                    _resourceSet = New ResXResourceSet(CStr(_cultureFiles(1033)))
                    Return
                End If

                ' Keine Ressourcendatei vorhanden.
                ' Die Ressourcen, welche im Hauptprogramm eingebunden sind.
                ' Formatbeispiel: update.resources.dll
                Select Case Culture.TwoLetterISOLanguageName.ToUpper
                    Case "DE"
                        _culture = New CultureInfo("de")
                    Case Else
                        _culture = New CultureInfo("en")
                End Select
                ' With tryParents True, a culture without its own resources falls back along its
                ' parent cultures.
                _resourceSet = Resources.Update.ResourceManager.GetResourceSet( _
                                    _culture, True, True)
            End Set
        End Property

#End Region

#Region "Data"

        ''' <summary>
        ''' Liefert die sprachspezifische Meldung für einen bestimmten Schlüssel . 
        ''' Verwendet für einfache Zeichenfolgen.
        ''' </summary>
        ''' <param name="pstrKey">Name das Schlüssels für den Wert der Ressource in der Tabelle.</param>
        ''' <returns>Meldung aus der Tabelle.</returns>
        ''' <remarks>Wenn der Name der Ressource unbekannt ist so wird 
        ''' eine Ausnahme vom Typ <c>InvalidOperationException</c> ausgelöst.</remarks>
        Public Function GetString(ByVal pstrKey As String) As String
            ' An unknown key returns Nothing; a key whose value is not a string throws
            ' InvalidOperationException.
            Return _resourceSet.GetString(pstrKey)
        End Function

        ''' <summary>
        ''' Liefert ein Bild für einen bestimmten Schlüssel. 
        ''' Verwendet für Bilder.
        ''' </summary>
        ''' <param name="pstrKey">Name das Schlüssels für das Image in der Tabelle.</param>
        ''' <returns>Bild aus der Tabelle.</returns>
        ''' <remarks>Wenn der Name der Ressource unbekannt ist so wird 
        ''' eine Ausnahme vom Typ <c>InvalidOperationException</c> ausgelöst.</remarks>
        Public Function GetImage(ByVal pstrKey As String) As Image
            ' An unknown key gives Nothing; an object of another type makes the cast throw.
            Return CType(_resourceSet.GetObject(pstrKey), Image)
        End Function

        ''' <summary>
        ''' Liefert ein Icon für einen bestimmten Schlüssel. 
        ''' Verwendet für Image.
        ''' </summary>
        ''' <param name="pstrKey">Name das Schlüssels für das Icon in der Tabelle.</param>
        ''' <returns>Bild aus der Tabelle.</returns>
        ''' <remarks>Wenn der Name der Ressource unbekannt ist so wird 
        ''' eine Ausnahme vom Typ <c>InvalidOperationException</c> ausgelöst.</remarks>
        Public Function GetIcon(ByVal pstrKey As String) As Icon
            Return CType(_resourceSet.GetObject(pstrKey), Icon)
        End Function

        ''' <summary>
        ''' Liefert eine Farbe für einen bestimmten Schlüssel. 
        ''' Verwendet für Farben.
        ''' </summary>
        ''' <param name="pstrKey">Name das Schlüssels für die Farbe in der Tabelle.</param>
        ''' <returns>Farbe aus der Tabelle.</returns>
        ''' <remarks>Die Farbe soll als HTML-Farbwert verfügbar sein, z. B. #d0d5ba.<br></br>
        ''' Wenn der Name der Ressource unbekannt ist so wird 
        ''' eine Ausnahme vom Typ <c>InvalidOperationException</c> ausgelöst.</remarks>
        Public Function GetColor(ByVal pstrKey As String) As Color
            Dim strColor As String = GetString(pstrKey)
            ' Returning Nothing from a function with a structure type gives Color.Empty, which is
            ' what callers get for a missing key.
            If strColor Is Nothing Then Return Nothing
            ' Accepts HTML notation, e.g. "#d0d5ba" gives red 208, green 213, blue 186.
            Return ColorTranslator.FromHtml(strColor)
        End Function

#End Region

    End Class

End Namespace
