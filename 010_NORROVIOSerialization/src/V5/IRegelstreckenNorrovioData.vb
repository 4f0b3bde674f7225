Imports System.Collections.Generic

Namespace V5
    ''' <summary>
    ''' Interface, welches von Model-Klassen implementiert wird, welche im Ziel (NORROVIO.Lib) eine Regelstrecke beinhalten.<br/>
    ''' Dies ermöglicht es, Dateien zu laden, die keine vollständigen Projekte beinhalten, jedoch trotzdem geladen werden sollen
    ''' </summary>
    Public Interface IRegelstreckenNorrovioData
        ''' <summary>
        ''' Regelstrecke.Regelstrecke resolves inside V5, so this interface and its V4_x namesakes
        ''' are not interchangeable.
        ''' </summary>
        Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke)

    End Interface
End Namespace
