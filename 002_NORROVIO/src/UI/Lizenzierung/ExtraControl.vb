' Which extra licensing control to show; None is last, with value 2.
Namespace UI.Lizenzierung
Public Enum ExtraControl
  Telecode
  Staat
  None
End Enum
End Namespace
