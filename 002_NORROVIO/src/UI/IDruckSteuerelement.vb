Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken

Namespace UI
    ''' <summary>
    ''' A control whose values go into the design documentation: a heading (its language code and
    ''' header text) and the lines to print (DokumentationRegelstrecke.LastUndGetriebe.vb).
    ''' </summary>
    Public Interface IDruckSteuerelement
        Inherits IContainerInformation, IUcDisplayInfo

        ReadOnly Property DruckObjekte As List(Of DruckElement)
    End Interface
End Namespace
