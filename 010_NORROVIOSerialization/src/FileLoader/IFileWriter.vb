Imports NORROVIO.Serialization.V5

Namespace FileLoader

    ''' <summary>
    ''' Interface für Programme, welche NORROVIO XML Files schreiben.
    ''' </summary>
    ''' <typeparam name="T">Typ des zu schreibenden files</typeparam>
    Public Interface IFileWriter(Of T)
        ''' <summary>
        ''' Speichert ein Projekt als NORROVIO-File
        ''' </summary>
        ''' <param name="source">Projekt welches gespeichert werden soll</param>
        ''' <returns>Dateiinhalt als XML-String</returns>
        Function ToXML(ByVal source As T) As String

        ''' <summary>
        ''' Speichert ein Projekt als NORROVIO-File
        ''' </summary>
        ''' <param name="source">Projekt welches gespeichert werden soll</param>
        ''' <param name="projekt">Das zu schreibende Projekt-Objekt</param>
        ''' <returns>Dateiinhalt als XML-String</returns>
        Function ToXML(ByVal source As T, ByVal projekt As V5.Projekt) As String

    End Interface

End Namespace
