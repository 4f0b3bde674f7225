' Holds the drive train's two connecting elements, one between motor and gearbox and one between
' gearbox and load. Both start as continuous shafts. Each setter stamps the assigned element's
' EinbauOrt with its position, so an element reports the slot it was assigned to. Assigning
' Nothing throws NullReferenceException when the setter writes EinbauOrt.
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente

Namespace Regelstrecke
    Public Class RegelstreckeVerbindungselemente


        Private _verbindungsElementMotorGetriebe As Verbindungselement
        Private _verbindungselementGetriebeLast As Verbindungselement

#Region "Ctor"
        Public Sub New()

            _verbindungsElementMotorGetriebe = New DurchgehendeWelle With {.EinbauOrt = VerbindungselementEinbauOrt.MotorGetriebe}
            _verbindungselementGetriebeLast = New DurchgehendeWelle With {.EinbauOrt = VerbindungselementEinbauOrt.GetriebeLast}

        End Sub
#End Region

#Region "Props"
        Public Property MotorGetriebe() As Verbindungselement
            Get
                Return _verbindungsElementMotorGetriebe
            End Get
            Set(ByVal value As Verbindungselement)
                _verbindungsElementMotorGetriebe = value
                _verbindungsElementMotorGetriebe.EinbauOrt = VerbindungselementEinbauOrt.MotorGetriebe
            End Set
        End Property

        Public Property GetriebeLast() As Verbindungselement
            Get
                Return _verbindungselementGetriebeLast
            End Get
            Set(ByVal value As Verbindungselement)
                _verbindungselementGetriebeLast = value
                _verbindungselementGetriebeLast.EinbauOrt = VerbindungselementEinbauOrt.GetriebeLast
            End Set
        End Property



#End Region

    End Class
End Namespace
