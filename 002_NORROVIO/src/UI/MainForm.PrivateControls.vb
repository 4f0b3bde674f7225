' Holds the main form's undo/redo ribbon button elements and several panel controls as WithEvents
' fields shared across the partial MainForm class.
Imports NORROVIO.Lib
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Common.Events
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Controls.Events
Imports NORROVIO.UI.Dialog
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.UI.Last.Controls.Events
Imports NORROVIO.UI.Utilities
Imports Nova.UI
Imports Nova.UI.Common
Imports Nova.UI.Dialog
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Namespace UI
Partial Public Class MainForm
    Inherits Common.NorrovioForm

#Region "Ribbon Controls"

#Region "Lizenzierung Group"

#End Region

#Region "Hilfe Group"



#End Region


#Region "Neue Projektvorlage"

#End Region

#Region "Projekt Group"


#End Region

#End Region

#Region "Global Components"
#End Region


#Region "Undo/Redo"
    ''' <summary>
    ''' Methods with a Handles clause on these fields are attached automatically; assigning a new
    ''' element moves the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents RueckgaengigButton As RadButtonElement
    Private WithEvents WiederherstellenButton As RadButtonElement
#End Region


    ''' <summary>
    ''' These fields start as Nothing, so none of their events are handled until an instance is
    ''' assigned.
    ''' </summary>
    Private WithEvents MessuhrenGrafik As MessuhrenGrafik
    Private WithEvents MeldungenGridView As MeldungenGridView
    Private WithEvents ExpertenErgebnisse As ExpertenErgebnisse
    Private WithEvents Ergebnisse As Ergebnisse
    Private WithEvents _traceFenster As Tracing

End Class

End Namespace
