' Holds the MotorGetriebe and GetriebeLast connecting elements and upgrades them from the V4_4
' Verbindungselemente. After the base class fills this object from the previous version,
' FillFromPreviousVersion gives each of the two elements a stiffness default wherever the filled
' stiffness is 0.
Imports NORROVIO.Serialization.V5.Regelstrecke.VerbindungselementTypen

Namespace V5.Regelstrecke

    ''' <summary>
    ''' Verschiedene Antriebswellen, welche Komponenten unter einander verbinden.
    ''' </summary>
    Public Class Verbindungselemente
        Inherits UpgradableEntity

        Public Property MotorGetriebe As Verbindungselement
        Public Property GetriebeLast As Verbindungselement

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal motorGetriebe As Verbindungselement, ByVal getriebeLast As Verbindungselement)
            Me.New()
            Me.MotorGetriebe = motorGetriebe
            Me.GetriebeLast = getriebeLast
        End Sub

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.Verbindungselemente)
        End Function

        Public Overrides Sub FillFromPreviousVersion(ByVal previousVersion As Object)
            ' Must run before the defaults, which test the values this fill leaves; both elements
            ' must be non-null by then, because SetSteifigkeitDefaultWerte reads Typ without a
            ' check.
            MyBase.FillFromPreviousVersion(previousVersion)
            SetSteifigkeitDefaultWerte(Me.MotorGetriebe)
            SetSteifigkeitDefaultWerte(Me.GetriebeLast)
        End Sub

        Private Sub SetSteifigkeitDefaultWerte(verbindungselement As Verbindungselement)
            ' Only exactly 0 counts as unset: a DurchgehendeWelle at 0 becomes 100000, the other
            ' three kinds become 1000, and any non-zero value, even a negative one, stays. A Typ
            ' outside the four cases changes nothing, and the chosen stiffness value must be
            ' non-null.
            Select Case verbindungselement.Typ
                Case NORROVIO.Serialization.VerbindungselementTyp.DurchgehendeWelle
                    Dim wellenElement = DirectCast(verbindungselement, DurchgehendeWelle)
                    If wellenElement.Verdrehsteifigkeit.Wert = 0 Then wellenElement.Verdrehsteifigkeit.Wert = 100000
                Case NORROVIO.Serialization.VerbindungselementTyp.Riemenstufe
                    Dim riemenElement = DirectCast(verbindungselement, Riemenstufe)
                    If riemenElement.Torsionssteifigkeit.Wert = 0 Then riemenElement.Torsionssteifigkeit.Wert = 1000
                Case NORROVIO.Serialization.VerbindungselementTyp.Wellenkupplung
                    Dim wellenKupplung = DirectCast(verbindungselement, Wellenkupplung)
                    If wellenKupplung.Verdrehsteifigkeit.Wert = 0 Then wellenKupplung.Verdrehsteifigkeit.Wert = 1000
                Case NORROVIO.Serialization.VerbindungselementTyp.Zahnradstufe
                    Dim zahnradElement = DirectCast(verbindungselement, Stirnradstufe)
                    If zahnradElement.Torsionssteifigkeit.Wert = 0 Then zahnradElement.Torsionssteifigkeit.Wert = 1000
            End Select
        End Sub
    End Class

End Namespace
