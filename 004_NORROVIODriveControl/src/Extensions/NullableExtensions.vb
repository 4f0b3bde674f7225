Imports System.Runtime.CompilerServices
Imports PELNOVAN.Tools.Extensions

Namespace Extensions

    ''' <summary>
    ''' Eine Erweiterung der Nullable-Schnittstelle
    ''' </summary>
    Public Module NullableExtensions

        ''' <summary>
        ''' Gibt den Wert oder das Übergabeargument zurück,
        ''' defaultValue muss nicht konstant sein wie bei
        ''' ?? ' bzw. GetValueOrDefault.
        ''' </summary>
        ''' <param name="value">Parameter, der aufgelöst werden soll</param>
        <Extension()>
        Public Function GetValueOrDefault(Of T As Structure)(value As Nullable(Of T),
                                                             defaultValueProvider As Func(Of T)) As T
            ' The provider is checked before HasValue is looked at, so the check applies whether
            ' or not value is set.
            ObjectExtensions.Check4ArgumentNull(defaultValueProvider, NameOf(defaultValueProvider), Nothing)

            ' The provider runs only when value is empty, so it may do costly work or read state
            ' at call time.
            If value.HasValue Then Return value.Value

            Return defaultValueProvider()
        End Function

    End Module
End Namespace
