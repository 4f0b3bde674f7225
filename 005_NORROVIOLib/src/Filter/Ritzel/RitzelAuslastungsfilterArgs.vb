' Holds the settings for the pinion (Ritzel) load filter: two integer limits, each with its own
' on/off flag, and a preselected pinion. The setters only store values, without range checks. The
' defaults are False, 0 and Nothing.
Namespace Filter.Ritzel

    Public Class RitzelAuslastungsfilterArgs

#Region "Attribute"

        Private _AuslastungDrehmomentRitzelAktiv As Boolean
        ''' <summary>
        ''' The class does not tie this value to its flag: the value may be set while the flag is
        ''' False, and it keeps that value when the flag changes.
        ''' </summary>
        Private _AuslastungDrehmomentRitzel As Integer
        Private _AuslastungDrehmomentSchnittstelleAktiv As Boolean
        Private _AuslastungDrehmomentSchnittstelle As Integer
        Private _VorselektiertesRitzel As DriveControl.Entities.Ritzel

#End Region

#Region "Properties"

        Public Property AuslastungDrehmomentRitzelAktiv As Boolean
            Get
                Return _AuslastungDrehmomentRitzelAktiv
            End Get
            Set(value As Boolean)
                _AuslastungDrehmomentRitzelAktiv = value
            End Set
        End Property

        Public Property AuslastungDrehmomentRitzel As Integer
            Get
                Return _AuslastungDrehmomentRitzel
            End Get
            Set(value As Integer)
                ' Negative and zero values are stored as given, since nothing here validates the
                ' range.
                _AuslastungDrehmomentRitzel = value
            End Set
        End Property

        Public Property AuslastungDrehmomentSchnittstelleAktiv As Boolean
            Get
                Return _AuslastungDrehmomentSchnittstelleAktiv
            End Get
            Set(value As Boolean)
                _AuslastungDrehmomentSchnittstelleAktiv = value
            End Set
        End Property

        Public Property AuslastungDrehmomentSchnittstelle As Integer
            Get
                Return _AuslastungDrehmomentSchnittstelle
            End Get
            Set(value As Integer)
                _AuslastungDrehmomentSchnittstelle = value
            End Set
        End Property

        Public Property VorselektiertesRitzel As DriveControl.Entities.Ritzel
            Get
                Return _VorselektiertesRitzel
            End Get
            Set(value As DriveControl.Entities.Ritzel)
                _VorselektiertesRitzel = value
            End Set
        End Property

#End Region

#Region "Öffentliche Methoden"


#End Region

    End Class

End Namespace
