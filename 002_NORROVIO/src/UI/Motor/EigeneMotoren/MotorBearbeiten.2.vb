Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls

Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm


End Class
End Namespace
