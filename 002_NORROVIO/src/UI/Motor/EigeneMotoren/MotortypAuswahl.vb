' Small dialog that asks whether a servo motor or a stepper motor is meant and exposes the choice
' through the Motortyp property. On load, the title, prompt and both button captions and tooltips
' come from the application's language texts. Each button click stores its motor type in _motorTyp
' and switches to the wait cursor.
Imports Telerik.WinControls.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Common

Namespace UI.Motor.EigeneMotoren
Public Class MotortypAuswahl
    Inherits NorrovioForm

#Region "Eigenschaften"

    ''' <summary>
    ''' Holds the enum's default value until one of the two buttons is clicked.
    ''' </summary>
    Private _motorTyp As Motortyp

    Public ReadOnly Property Motortyp As Motortyp
        Get
            Return _motorTyp
        End Get
    End Property

#End Region

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#Region "Ereignisse"

    Private Sub MotortypAuswahl_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each motor name is looked up once and used for both the button caption and its tooltip.
        Dim servomotorText As String = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        Dim schrittmotorText As String = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")

        Text = Main.gApp.Language.Text("MotortypAuswahl_Titel")
        BitteWaehlenSieDenMotortypLabel.Text = Main.gApp.Language.Text("MotortypAuswahl_BitteMotortypAuswaehlen")

        ServomotorRadButton.ButtonElement.ToolTipText = servomotorText
        ServomotorRadButton.Text = servomotorText

        SchrittmotorRadButton.ButtonElement.ToolTipText = schrittmotorText
        SchrittmotorRadButton.Text = schrittmotorText
    End Sub

    Private Sub ServomotorRadButton_Click(sender As Object, e As EventArgs) Handles ServomotorRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        _motorTyp = Motortyp.Servomotor
    End Sub

    Private Sub SchrittmotorRadButton_Click(sender As Object, e As EventArgs) Handles SchrittmotorRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        _motorTyp = Motortyp.Schrittmotor
    End Sub

#End Region

End Class
End Namespace
