Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.UI.Controls

Namespace UI.Last.Controls
Public Interface ILastControl
  Inherits ILastSteuerelement
  Sub Reset()

  ''' <summary>
  ''' The NORROVIOApps are passed alongside the entity, and GetLast returns the load as a LastObjekt.
  ''' </summary>
  Sub SetLast(ByVal lastEntity As LastObjekt, ByVal norrovioApps As NORROVIOApps)
  Function GetLast() As LastObjekt
  ''' <summary>
  ''' This is read-only and states which load type this control handles.
  ''' </summary>
  ReadOnly Property UnterstuetzerLastTyp() As Serialization.LastTyp
End Interface

End Namespace
