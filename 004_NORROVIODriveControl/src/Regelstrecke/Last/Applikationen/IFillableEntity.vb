Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace Regelstrecke.Last.Applikationen
''' <summary>
''' Implementers fill properties of the given FensaniaGetriebe.
''' </summary>
Public Interface IFillableEntity


    Sub FillFensaniaGetriebeProperties(fensaniaGetriebe As FensaniaGetriebe)

End Interface
End Namespace
