Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Verlustmoment eines Getriebes unter den Umgebungsbedingungen: ReadGetriebe und ReadUmgebung
    ''' vor BerechneVerlustmoment_Tv aufrufen.
    ''' </summary>
    Public Class UmgebungsRechner

        Private m_Getriebe As FensaniaGetriebe

        Public Sub ReadGetriebe(getriebe As FensaniaGetriebe)
            m_Getriebe = getriebe
        End Sub

        Public Sub ReadUmgebung(umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            m_Getriebe.ReadUmgebungsDefinitionen(umgebungsbedingungen)
        End Sub

        ''' <summary>
        ''' Verlustmoment im Betrieb bei Antriebsdrehzahl n1 und Abtriebsmoment T2.
        ''' </summary>
        Public Function BerechneVerlustmoment_Tv(n1 As Double, T2 As Double) As Double
            Return m_Getriebe.Verluste.funcVerlustmoment(n1, T2, False)
        End Function

    End Class

End Namespace
