' Defines a reader that turns a file name plus an XML string into an object and a writer that
' turns an object into XML; both list their file extensions and expose TypeLanguageCodeName.
Imports System.Collections.Generic

Namespace FileLoader

    Public Interface INCPFileHelper

        ReadOnly Property TypeLanguageCodeName As String
    End Interface

    Public Interface INCPFileReader
        Inherits INCPFileHelper

        ReadOnly Property ReadableFileExtensions As IEnumerable(Of String)

        Function FromXml(ByVal fileName As String, ByVal xml As String) As Object
    End Interface

    Public Interface INCPFileWriter
        Inherits INCPFileHelper

        ReadOnly Property WritableFileExtensions As IEnumerable(Of String)
        Function ToXML(ByVal source As Object) As String

    End Interface
End Namespace
