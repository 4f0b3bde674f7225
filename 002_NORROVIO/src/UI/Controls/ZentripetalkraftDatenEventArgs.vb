Option Strict On

Namespace UI.Controls
''' <summary>
''' Repräsentiert Eingabwerte eines Fahrzeug- und Lastlage-Szenarios (für Gleichgewichts-Nachweis) oder für eine Trajektorie (für die Dynamik-Darstellung)
''' </summary>
Public Class ZentripetalkraftDatenEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Speed and both masses default to 0 when unset; Phase and Zeitpunkt stay Nothing until the
    ''' user picks a position or time within the phase.
    ''' </summary>
    Public Property Geschwindigkeit As Double
    Public Property MasseLast As Double
    Public Property MasseFahrzeug As Double

#Region "Trajektorien-Steuerung"
    ''' <summary>
    ''' der vom Anwender gewählte Weg (Position) innerhalb der "Phase" 
    ''' </summary>
    Public Property Phase As System.Nullable(Of Int32)

    ''' <summary>
    ''' der vom Anwender gewählte Zeitpunkt innerhalb der "Phase"
    ''' </summary>
    Public Property Zeitpunkt As System.Nullable(Of Load.Zeitverlauf.Zeitpunkt)
#End Region

    Public Sub New()
        MyBase.New()
    End Sub

End Class
End Namespace
