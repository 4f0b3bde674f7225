' Shared base for parameters: it holds the name and description, requires a non-empty name, and
' renders the parameter in NCalc's bracketed form. Subclasses supply only how the value is
' obtained.
Namespace Parameters

    Public MustInherit Class ParameterBase
        Implements IParameter

        Private mstrName As String
        Private mstrDescription As String

        Public Sub New(ByVal pstrName As String, ByVal pstrDescription As String)
            ' An empty name is refused as well, because it would produce the snippet "[]", which
            ' cannot refer to any parameter.
            If String.IsNullOrEmpty(pstrName) Then
                Throw New ArgumentNullException("pstrName")
            End If
            mstrName = pstrName
            mstrDescription = pstrDescription
        End Sub

        ''' <summary>
        ''' Derived classes return a Result in MissingValue state rather than Nothing when no value
        ''' is available.
        ''' </summary>
        Public MustOverride Function GetValue(ByVal pEvaluator As Evaluator) As Result Implements IParameter.GetValue

        Public ReadOnly Property Name() As String Implements IParameter.Name
            Get
                Return mstrName
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements IParameter.Description
            Get
                Return mstrDescription
            End Get
        End Property

        Public Property InEditMode() As Boolean Implements IParameter.InEditMode

        Public Function GetSnippet() As String Implements IExpressionSnippet.GetSnippet
            ' NCalc reads a bracketed name as a parameter, so a parameter named Rate yields
            ' "[Rate]", which the Evaluator can resolve by name.
            Return "[" & Me.Name & "]"
        End Function

    End Class

End Namespace
