' Registers the ControlDefaultNORROVIO theme with Telerik's ThemeRepository on construction, and
' Load reads it from an embedded .tssp resource in this assembly.
Imports Telerik.WinControls

Namespace UI.Common

    Public Class NorrovioTheme
        Inherits RadThemeComponentBase

        ''' <summary>
        ''' Shared across instances, so at run time the resource loads once per process; in design
        ''' mode it reloads on every Load call, and a failed load throws.
        ''' </summary>
        Shared Loaded As Boolean

        Public Sub New()
            MyBase.New()
            ThemeRepository.RegisterTheme(Me)
        End Sub

        Public Overrides ReadOnly Property ThemeName As String
            Get
                Return "ControlDefaultNORROVIO"
            End Get
        End Property

        Public Overrides Sub Load()
            If Not Loaded OrElse IsDesignMode Then
                If Not LoadResource(GetType(NorrovioTheme).Assembly, $"NORROVIO.{ThemeName}.tssp") Then
                    Throw New InvalidOperationException($"Failed to load {ThemeName} theme.")
                End If
                Loaded = True
            End If
        End Sub

    End Class

End Namespace
