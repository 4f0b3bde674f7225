Imports System.Collections.Generic

Namespace V4_4
    ''' <summary>
    ''' Interface, welches von Model-Klassen implementiert wird, welche im Ziel (NORROVIO.Lib) eine Regelstrecke beinhalten.<br/>
    ''' Dies ermöglicht es, Dateien zu laden, die keine vollständigen Projekte beinhalten, jedoch trotzdem geladen werden sollen
    ''' </summary>
    Public Interface IRegelstreckenNorrovioData
        ''' <summary>
        ''' Regelstrecke.Regelstrecke resolves inside V4_4, so this interface belongs to that model
        ''' version only.
        ''' </summary>
        Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke)

    End Interface
End Namespace
