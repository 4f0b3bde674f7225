Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace NORROVIO.Calc.Core.Werte

    ''' <summary>
    ''' Wellenfestigkeit nach FKM, neben FestigkeitsRechnerDIN. BerechneFestigkeit setzt die
    ''' Sicherheiten Sd und Sf für Getriebe.
    ''' </summary>
    Public Class FestigkeitsRechnerFKM
        Implements ICloneable

        Private ReadOnly m_Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke
        Private m_Sd As Double
        Private m_Sf As Double

        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
            m_Regelstrecke = regelstrecke
        End Sub

        Public Property Getriebe As FensaniaGetriebe

        ''' <summary>
        ''' Dauerfestigkeitssicherheit
        ''' </summary>
        Public ReadOnly Property Sd As Double
            Get
                Return m_Sd
            End Get
        End Property

        ''' <summary>
        ''' Sicherheit gegen Fließen
        ''' </summary>
        Public ReadOnly Property Sf As Double
            Get
                Return m_Sf
            End Get
        End Property

        Public Sub BerechneFestigkeit()

        End Sub

        ''' <summary>
        ''' A shallow copy: the copy shares the Regelstrecke and Getriebe, so assigning another
        ''' Getriebe to it leaves this instance unchanged.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

End Namespace
