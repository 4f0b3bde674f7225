' Holds the two connection elements, MotorGetriebe and GetriebeLast. Each may be any
' Verbindungselement subclass listed in its XmlInclude attributes.
Namespace V4_2.Regelstrecke

    Public Class Verbindungselemente
        Inherits UpgradableEntity(Of V4_1.Regelstrecke.Verbindungselemente)

#Region "Constructors"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the given elements as they are, and either one may be Nothing.
        ''' </summary>
        Public Sub New(motorGetriebeElement As Verbindungselement, getriebeLastElement As Verbindungselement)
            Me.MotorGetriebe = motorGetriebeElement
            Me.GetriebeLast = getriebeLastElement
        End Sub

#End Region 'Constructors

#Region "Properties"

        Public Property MotorGetriebe As Verbindungselement

        Public Property GetriebeLast As Verbindungselement

#End Region 'Properties

    End Class

End Namespace
