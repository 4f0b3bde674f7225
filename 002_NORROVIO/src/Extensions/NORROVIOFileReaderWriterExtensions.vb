' Builds the filter strings for open and save file dialogs from file readers and writers, and
' picks the single reader or writer that handles a given extension. The single-item overloads wrap
' their argument in an array and delegate to the enumerable overloads. Those map each reader or
' writer to its extensions and pass the map to GetDialogFilter, which emits one "label
' (patterns)|patterns" pair per entry. Each reader or writer may appear only once in the sequence,
' because ToDictionary throws on a duplicate key.
Imports System.Runtime.CompilerServices
Imports System.Text
Imports NORROVIO.Serialization.FileLoader

Namespace Extensions
Public Module NORROVIOFileReaderWriterExtensions

	<Extension>
	Public Function GetDateiOeffnenDialogFilter(fileReader As INCPFileReader) As String
		Return GetDateiOeffnenDialogFilter(New INCPFileReader() {fileReader})
	End Function

	<Extension>
	Public Function GetDateiOeffnenDialogFilter(fileReader As IEnumerable(Of INCPFileReader)) As String
		Return GetDialogFilter(fileReader.ToDictionary(Function(reader) DirectCast(reader, INCPFileHelper), Function(reader) reader.ReadableFileExtensions))
	End Function

	<Extension>
	Public Function GetDateiSpeichernDialogFilter(fileWriter As INCPFileWriter) As String
		Return GetDateiSpeichernDialogFilter(New INCPFileWriter() {fileWriter})
	End Function

	<Extension>
	Public Function GetDateiSpeichernDialogFilter(fileWriter As IEnumerable(Of INCPFileWriter)) As String
		Return GetDialogFilter(fileWriter.ToDictionary(Function(writer) DirectCast(writer, INCPFileHelper), Function(writer) writer.WritableFileExtensions))
	End Function


	Private Function GetDialogFilter(erlaubteFormate As IDictionary(Of INCPFileHelper, IEnumerable(Of String))) As String
		Dim sb As New StringBuilder

		For Each kvp In erlaubteFormate
			' The separator goes only between pairs, so the result has no leading or trailing
			' pipe.
			If sb.Length > 0 Then
				sb.Append("|")
			End If
			' Each extension is prefixed with an asterisk and the results are joined with
			' semicolons, so extensions .csv and .txt become *.csv;*.txt. This text appears in the
			' visible label and again as the pattern part.
			Dim formatFilter = String.Join(";", kvp.Value.Select(Function(format) $"*{format}"))
			sb.Append(Main.gApp.Language.Text(kvp.Key.TypeLanguageCodeName))
			sb.Append(" (")
			sb.Append(formatFilter)
			sb.Append(")|")
			sb.Append(formatFilter)
		Next

		Return sb.ToString
	End Function

	<Extension>
	Public Function SingleOrDefaultByExtension(fileWriter As IEnumerable(Of INCPFileWriter), extension As String) As INCPFileWriter
		' Matching ignores case, so ".CSV" finds a writer listing ".csv". The call returns Nothing
		' when no writer matches and throws when more than one does.
		Return fileWriter.SingleOrDefault(Function(writer) writer.WritableFileExtensions.Contains(extension, StringComparer.OrdinalIgnoreCase))
	End Function
	<Extension>
	Public Function SingleOrDefaultByExtension(fileReader As IEnumerable(Of INCPFileReader), extension As String) As INCPFileReader
		Return fileReader.SingleOrDefault(Function(writer) writer.ReadableFileExtensions.Contains(extension, StringComparer.OrdinalIgnoreCase))
	End Function

End Module
End Namespace
