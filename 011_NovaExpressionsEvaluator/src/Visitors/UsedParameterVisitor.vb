' Walks a parsed NCalc expression tree and collects each distinct identifier it references, keyed
' by name. Binary, ternary and unary nodes and function arguments are descended into, while
' literal values add nothing.
Imports NCalc.Domain

Namespace Visitors

    Friend Class UsedParameterVisitor
        Inherits LogicalExpressionVisitor

        ''' <summary>
        ''' Keyed case-sensitively by identifier name; only the first identifier seen for a name is
        ''' kept.
        ''' </summary>
        Private mdictIdentifier As New Dictionary(Of String, Identifier)

        ''' <summary>
        ''' Returns the dictionary's live Values view, so identifiers found by later visits also
        ''' appear through a view obtained earlier.
        ''' </summary>
        Public ReadOnly Property Parameter() As IEnumerable(Of Identifier)
            Get
                Return mdictIdentifier.Values
            End Get
        End Property

        Public Overrides Sub Visit(ByVal expression As BinaryExpression)
            expression.LeftExpression.Accept(Me)
            expression.RightExpression.Accept(Me)
        End Sub
        ''' <summary>
        ''' Only the arguments are visited, so the function's own name is never collected; [a] +
        ''' Max([a], [b]) yields just a and b.
        ''' </summary>
        Public Overrides Sub Visit(ByVal func As [Function])
            For Each p In func.Expressions
                p.Accept(Me)
            Next
        End Sub
        Public Overrides Sub Visit(ByVal identifier As Identifier)
            If Not mdictIdentifier.ContainsKey(identifier.Name) Then
                mdictIdentifier.Add(identifier.Name, identifier)
            End If
        End Sub
        Public Overrides Sub Visit(ByVal expression As LogicalExpression)
        End Sub
        Public Overrides Sub Visit(ByVal expression As TernaryExpression)
            expression.LeftExpression.Accept(Me)
            expression.MiddleExpression.Accept(Me)
            expression.RightExpression.Accept(Me)
        End Sub
        Public Overrides Sub Visit(ByVal expression As UnaryExpression)
            expression.Expression.Accept(Me)
        End Sub
        Public Overrides Sub Visit(ByVal expression As ValueExpression)
        End Sub


    End Class

End Namespace
