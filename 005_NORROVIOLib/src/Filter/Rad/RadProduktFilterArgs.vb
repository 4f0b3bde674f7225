' Holds the settings for the wheel product filter: an array of allowed diameters. The
' parameterless constructor leaves that array Nothing.
Namespace Filter.Rad

    Public Class RadProduktfilterArgs

#Region "Attribute"

        Private _RadDurchmesser As Double()

#End Region

#Region "Konstruktor"

        Sub New()

        End Sub

        ''' <summary>
        ''' The array reference is stored as given, so later changes to the caller's array show
        ''' through.
        ''' </summary>
        Sub New(ByVal radDurchmesser() As Double)
            Me.RadDurchmesser = radDurchmesser
        End Sub

#End Region

#Region "Properties"

        Public Property RadDurchmesser() As Double()
            Get
                Return _RadDurchmesser
            End Get
            Set(value() As Double)
                _RadDurchmesser = value
            End Set
        End Property

#End Region

    End Class

End Namespace
