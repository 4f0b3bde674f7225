' Adds a dictionary entry only when its key is absent.
Imports System.Runtime.CompilerServices

Namespace Extensions
    Public Module DictionaryExtensions


        <Extension()>
        Public Function AddIfNotContainsKey(Of TKey, TValue)(dictionary As IDictionary(Of TKey, TValue), key As TKey,
                                                             valueProvider As Func(Of TValue)) As Boolean
            ' The provider runs only after this check, so no value is built for a key that already
            ' exists; the result is then False.
            If dictionary.ContainsKey(key) Then Return False

            dictionary.Add(key, valueProvider())
            Return True
        End Function

    End Module
End Namespace
