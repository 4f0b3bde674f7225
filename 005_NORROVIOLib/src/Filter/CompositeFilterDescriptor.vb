' Groups child filter descriptors under one logical operator, with an optional negation. It
' converts this tree to and from Telerik's composite descriptor. Children may be plain or
' composite descriptors, and FromTelerik builds them through FilterDescriptor.FromTelerik, so
' nesting is kept in both directions. FilterDescriptors must be set and non-empty before ToString
' or ToTelerik is called.
Imports Telerik.WinControls.Data

Namespace Filter
    Public Class CompositeFilterDescriptor
        Inherits FilterDescriptor

        Private _FilterDescriptors As List(Of FilterDescriptor)
        Private _LogischerOperator As FilterLogicalOperator
        Private _OperatorNegierung As Boolean

        ''' <summary>
        ''' Leaves FilterDescriptors as Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Used only by FromTelerik, which sets Feldname afterwards in an object initializer.
        ''' </summary>
        Private Sub New(filterDescriptors As List(Of FilterDescriptor), logischerOperator As FilterLogicalOperator, compositeFilterNegierung As Boolean)
            MyBase.New
            Me.FilterDescriptors = filterDescriptors
            Me.LogischerOperator = logischerOperator
            Me.OperatorNegierung = compositeFilterNegierung
        End Sub

        Public Property FilterDescriptors As List(Of FilterDescriptor)
            Get
                Return _FilterDescriptors
            End Get
            Set(value As List(Of FilterDescriptor))
                _FilterDescriptors = value
            End Set
        End Property

        Public Property LogischerOperator As FilterLogicalOperator
            Get
                Return _LogischerOperator
            End Get
            Set(value As FilterLogicalOperator)
                _LogischerOperator = value
            End Set
        End Property

        Public Property OperatorNegierung As Boolean
            Get
                Return _OperatorNegierung
            End Get
            Set(value As Boolean)
                _OperatorNegierung = value
            End Set
        End Property

        ''' <summary>
        ''' Renders at most the first two children. Example: children "A IsEqualTo 1" and "B
        ''' IsEqualTo 2", with And and negation, give "NOT (A IsEqualTo 1 AND B IsEqualTo 2)".
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Throws if the list is empty. ElementAtOrDefault lets a single child render on its
            ' own, with no operator.
            Dim descriptor = FilterDescriptors(0)
            Dim descriptor2 = FilterDescriptors.ElementAtOrDefault(1)

            Dim result As String = descriptor.ToString
            If OperatorNegierung Then
                result = String.Format("NOT ({0}", result)
            End If

            If descriptor2 IsNot Nothing Then
                result &= String.Format(" {0} {1}", LogischerOperator.ToString.ToUpper, descriptor2.ToString)
            End If

            ' Closes the parenthesis opened for negation, after the second child has been
            ' appended.
            If OperatorNegierung Then
                result &= ")"
            End If

            Return result
        End Function

        Public Overrides Function ToTelerik() As Telerik.WinControls.Data.FilterDescriptor
            ' Each child converts itself, in list order, so every child keeps its field and value
            ' and a nested composite keeps its children.
            Dim telerikDescriptor As New Telerik.WinControls.Data.CompositeFilterDescriptor With {.PropertyName = Feldname}
            telerikDescriptor.FilterDescriptors.AddRange(FilterDescriptors.Select(Function(f) f.ToTelerik()))
            telerikDescriptor.LogicalOperator = LogischerOperator
            telerikDescriptor.NotOperator = OperatorNegierung
            ' Marks the descriptor the same way as the plain descriptor's conversion does.
            telerikDescriptor.IsFilterEditor = True

            ' Operators are copied by position; the children above were made from this list, in the
            ' same order.
            Dim counter As Integer = 0
            For Each teledescriptor In telerikDescriptor.FilterDescriptors
                teledescriptor.Operator = Me.FilterDescriptors(counter).FilterOperator
                counter += 1
            Next

            Return telerikDescriptor
        End Function

        ''' <summary>
        ''' Converts every Telerik child, and turns nested composites into CompositeFilterDescriptor
        ''' through the base dispatcher. The operator and NOT flag are then copied across.
        ''' </summary>
        Public Overloads Shared Function FromTelerik(compositeFilter As Telerik.WinControls.Data.CompositeFilterDescriptor) As CompositeFilterDescriptor
            Dim filterDescriptors As List(Of FilterDescriptor) = compositeFilter.FilterDescriptors.Select(Function(f) FilterDescriptor.FromTelerik(f)).ToList()

            Return New CompositeFilterDescriptor(filterDescriptors, compositeFilter.LogicalOperator, compositeFilter.NotOperator) With {.Feldname = compositeFilter.PropertyName}
        End Function
    End Class
End Namespace
