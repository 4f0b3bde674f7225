' Orders and equates parameters by name alone, so two parameters with the same name count as
' duplicates whatever their kind or value.
Namespace Parameters


    Public Class ParameterComparer
        Implements IComparer(Of IParameter)
        Implements IEqualityComparer(Of IParameter)

        ''' <summary>
        ''' Both parameters and their names must be non-Nothing; the names are compared with
        ''' String.CompareTo.
        ''' </summary>
        Public Function Compare(ByVal x As IParameter, ByVal y As IParameter) As Int32 Implements System.Collections.Generic.IComparer(Of IParameter).Compare
            Return x.Name.CompareTo(y.Name)
        End Function

        Public Overloads Function Equals(ByVal x As IParameter, ByVal y As IParameter) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of IParameter).Equals
            ' Equality is case-sensitive: "Rate" and "rate" are different parameters.
            Return x.Name.Equals(y.Name)
        End Function

        Public Overloads Function GetHashCode(ByVal obj As IParameter) As Int32 Implements System.Collections.Generic.IEqualityComparer(Of IParameter).GetHashCode
            ' The hash comes from the same name used by Equals, so parameters that compare equal
            ' also land in the same hash bucket.
            Return obj.Name.GetHashCode()
        End Function

    End Class

End Namespace
