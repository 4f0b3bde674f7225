' Supplies, per language, a case-insensitive map from the filter keys "el", "l" and "sl" to
' localized texts. Each language's map is built on first request and then cached for the life of
' the process.
Imports System.Collections.Concurrent
Imports Nova.Web.Language.V2

Namespace MotorGetriebe
    Public Module MotorGetriebeHelper

        Private ReadOnly _geraeuschTextMappings As New ConcurrentDictionary(Of Language,
                                                                              Lazy(Of IReadOnlyDictionary(Of String, String)))
        Public Function GetGeraeuschTextMapping(language As Language) As IReadOnlyDictionary(Of String, String)
            ' GetOrAdd may create more than one Lazy under contention, but only the stored Lazy is
            ' returned. Only its Value builds the texts.
            Return _geraeuschTextMappings.GetOrAdd(language, Function(l) GetGeraeuschTextMappingLazy(l)).Value
        End Function


        Private Function GetGeraeuschTextMappingLazy(language As Language) As Lazy(Of IReadOnlyDictionary(Of String, String))
            Return New Lazy(Of IReadOnlyDictionary(Of String, String))(Function() GetGeraeuschTextMappingInternal(language))
        End Function


        Private Function GetGeraeuschTextMappingInternal(language As Language) As Dictionary(Of String, String)
            Dim retval As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
                {"el", "extremleise"},
                {"l", "leise"},
                {"sl", "sehrleise"}
            }

            ' Liest die Texte nach Bedarf
            For Each kvp In retval.ToArray
                ' Looping over a ToArray copy allows values to be overwritten inside the loop.
                ' Each placeholder becomes part of a text key; for example, "l" looks up
                ' norrovio_Filter_leise.
                retval(kvp.Key) = language.Text($"norrovio_Filter_{kvp.Value}")
            Next

            Return retval
        End Function

    End Module
End Namespace
