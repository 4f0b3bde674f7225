Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities

Namespace UI.Controls

Public Interface IErgebnisse
	''' <summary>
	''' These attributes hide the property from the designer property grid and mark it read-only
	''' there.
	''' </summary>
    Property Ergebnisse As List(Of KalkulationsErgebnis)

	<Browsable(False)>
	<[ReadOnly](True)>
    Property Expected As List(Of KalkulationsErgebnis)

	''' <summary>
	''' Legt fest, ob die Ergebnisse im Ladevorgang sind.
	''' </summary>
	<Browsable(False)>
	<[ReadOnly](True)>
    Property IsLoading As Boolean

    ''' <summary>
    ''' Controls and DesignMode match members of Windows.Forms.Control, so a UserControl satisfies
    ''' them without extra code. IsInDesignMode is separate and settable.
    ''' </summary>
    ReadOnly Property Controls As Windows.Forms.Control.ControlCollection

    ''' <summary>
    ''' Gibt an ob die Ergebnisse im Designmodus angezeigt werden. 
    ''' </summary>
    <Browsable(False)>
	<[ReadOnly](True)>
	Property IsInDesignMode() As Boolean

	''' <summary>
	''' Gibt an ob die Ergebnisse im Designmodus angezeigt werden.
	''' </summary>
	ReadOnly Property DesignMode() As Boolean


	''' <summary>
	''' Läd nach einem Zurücksetzen der Fall-Eingabe die Label des Ergebnis-Grids neu(z.B. M1 -> M0). 
	''' </summary>
	Sub SetTranslations()

	''' <summary>
	''' Initiiert das Umsetzen der Platzhalter des ItemName-Templates.
	''' </summary>
	Sub ErgebnisItemNamenSetzen()

  ''' <summary>
  ''' Reset is separate from SetTranslations, which only reloads the grid labels after the case
  ''' input has been reset.
  ''' </summary>
  Sub Reset()

End Interface
End Namespace
