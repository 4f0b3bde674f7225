' Maps each GetriebeAbtriebswelle member to its short text with a fixed Select Case instead of
' Enum.ToString. Because of this, the returned text does not have to match the member name.
Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Entities
Imports PELNOVAN.Tools

Namespace Extensions
    Public Module GetriebeAbtriebswelleExtensions


        ''' <summary>
        ''' Eine Stringkonvertierung, die auf den Enum selbst und nicht auf Reflection und Kompilierungs-Konstanten basiert.
        ''' Für normale Operationen ist dies aufgrund der Performance zu bevorzugen.
        ''' </summary>
        <Extension()>
        Public Function ToStringFast(ByVal value As GetriebeAbtriebswelle) As String

            ' Two members map to digits rather than to their names: Drei yields "3" and Sechs
            ' yields "6". Every other listed member yields its own one-letter name.
            Select Case value
                Case GetriebeAbtriebswelle.A : Return "A"
                Case GetriebeAbtriebswelle.B : Return "B"
                Case GetriebeAbtriebswelle.Drei : Return "3"
                Case GetriebeAbtriebswelle.C : Return "C"
                Case GetriebeAbtriebswelle.D : Return "D"
                Case GetriebeAbtriebswelle.Sechs : Return "6"
                Case GetriebeAbtriebswelle.E : Return "E"
                Case GetriebeAbtriebswelle.F : Return "F"
                Case GetriebeAbtriebswelle.G : Return "G"
                Case GetriebeAbtriebswelle.H : Return "H"
                Case GetriebeAbtriebswelle.J : Return "J"
                Case GetriebeAbtriebswelle.K : Return "K"
                Case GetriebeAbtriebswelle.M : Return "M"
                Case GetriebeAbtriebswelle.T : Return "T"
                ' An unlisted value, such as a newly added member or an integer cast outside the
                ' enum, raises UnhandledEnumValueException. Each new member therefore needs its
                ' own Case here.
                Case Else : Throw New UnhandledEnumValueException(value)
            End Select

        End Function


    End Module
End Namespace
