' Answers to the project drop prompt; Abbrechen, the last member, is 2.
Namespace UI.MessageBox
Public Enum ProjektDragDropMessageBoxResult
	NeuesProjekt
	ProjektHinzuladen
	Abbrechen
End Enum
End Namespace
