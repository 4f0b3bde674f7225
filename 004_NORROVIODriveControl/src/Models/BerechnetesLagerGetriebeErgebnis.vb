' Pair of Doubles compared by value. Equals rejects a different runtime type before casting and
' then compares both fields.
Namespace Models
Public Structure BerechnetesLagerGetriebeErgebnis

    Public Property AbtWS As Double
    Public Property AbtPFS As Double

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj.GetType() IsNot Me.GetType() Then
            Return False
        End If

        Dim other = DirectCast(obj, BerechnetesLagerGetriebeErgebnis)

        ' Double "=" means NaN never equals NaN, while 0.0 equals -0.0.
        Return AbtWS = other.AbtWS AndAlso
               AbtPFS = other.AbtPFS
    End Function
End Structure
End Namespace
