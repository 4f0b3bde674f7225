' Base class for column filter managers. Subclasses supply the narrowing of their elements, a
' default sort order and a mapping from column name to property name. This class stores the filter
' and sort descriptors and turns a single FilterDescriptor into a predicate that works by
' reflection. Setting FilterDescriptors calls ElementeEinschraenken at once, so a subclass must be
' able to filter whenever the list is assigned, including from its own constructor.
Imports System.ComponentModel
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Data
Imports Nova.Extensions

Namespace Filter
Public MustInherit Class SpaltenfilterBase
    Private _filterDescriptors As List(Of FilterDescriptor)

    Private _SortDescriptors As List(Of SortDescriptor)

    Public MustOverride ReadOnly Property NameOverrides As Dictionary(Of String, String)
    ''' <summary>
    ''' Called by the FilterDescriptors setter. Implementations read FilterDescriptors and build
    ''' their tests with GetLinqCondition.
    ''' </summary>
    Protected MustOverride Sub ElementeEinschraenken()

    Public MustOverride Function GetStandardSortDescriptors() As List(Of SortDescriptor)


    ''' <summary>
    ''' The setter triggers the filtering. Changing the returned list in place has no effect until
    ''' the list is assigned again.
    ''' </summary>
    Public Property FilterDescriptors As List(Of FilterDescriptor)
        Get
            Return _filterDescriptors
        End Get
        Set(value As List(Of FilterDescriptor))
            _filterDescriptors = value

            ElementeEinschraenken()
        End Set
    End Property

    ''' <summary>
    ''' Only stored; setting it causes no sorting or filtering.
    ''' </summary>
    Public Property SortDescriptors As List(Of SortDescriptor)
        Get
            Return _SortDescriptors
        End Get
        Set(value As List(Of SortDescriptor))
            _SortDescriptors = value
        End Set
    End Property

    ''' <summary>
    ''' Resolves the property name once and returns a deferred Func that reads the property of obj
    ''' each time it is called. Numeric operators read the property as a Double and convert Wert
    ''' with CDbl; for example, a property value of 25 with Wert 20 makes IsGreaterThan true.
    ''' </summary>
    Protected Function GetLinqCondition(filterDescriptor As FilterDescriptor, obj As Object) As Func(Of Boolean)
        Dim propertyName = GetPropertyName(filterDescriptor)

        Select Case filterDescriptor.FilterOperator
            ' Matches every element.
            Case FilterOperator.None
                Return Function() True

            ' Both Like operators throw when the predicate is built, before any element is tested.
            Case FilterOperator.IsLike
                Throw New InvalidOperationException(
                    "Operator 'IsLike' wird nicht unterstützt. Bitte verwenden Sie stattdessen den Filter 'Enthält' bzw. 'Contains'.")

            Case FilterOperator.IsNotLike
                Throw New InvalidOperationException(
                    "Operator 'IsNotLike' wird nicht unterstützt. Bitte verwenden Sie stattdessen den Filter 'Enthält nicht' bzw. 'Not contains'.")

            Case FilterOperator.IsLessThan
                Return Function() ReflectionHelper.GetPropertyValue(Of Double)(obj, propertyName) < CDbl(filterDescriptor.Wert)

            Case FilterOperator.IsLessThanOrEqualTo
                Return Function() ReflectionHelper.GetPropertyValue(Of Double)(obj, propertyName) <= CDbl(filterDescriptor.Wert)

            Case FilterOperator.IsEqualTo
                ' Wert is converted to the type returned by ReflectionHelper.GetPropertyType
                ' before Object.Equals, so a Wert of "18" against an Integer property compares 18
                ' with 18 and matches.
                Return Function() Object.Equals(ReflectionHelper.GetPropertyValue(obj, propertyName), CTypeDynamic(filterDescriptor.Wert, ReflectionHelper.GetPropertyType(obj, propertyName)))

            Case FilterOperator.IsNotEqualTo
                Return Function() Not Object.Equals(ReflectionHelper.GetPropertyValue(obj, propertyName), CTypeDynamic(filterDescriptor.Wert, ReflectionHelper.GetPropertyType(obj, propertyName)))

            Case FilterOperator.IsGreaterThanOrEqualTo
                Return Function() ReflectionHelper.GetPropertyValue(Of Double)(obj, propertyName) >= CDbl(filterDescriptor.Wert)

            Case FilterOperator.IsGreaterThan
                Return Function() ReflectionHelper.GetPropertyValue(Of Double)(obj, propertyName) > CDbl(filterDescriptor.Wert)

            Case FilterOperator.StartsWith
                ' String operators ignore case. A Nothing property value becomes False through ?.
                ' and If(..., False).
                Return Function() If(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName)?.StartsWith(Nova.Tools.N2Str(filterDescriptor.Wert), StringComparison.OrdinalIgnoreCase), False)

            Case FilterOperator.EndsWith
                Return Function() If(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName)?.EndsWith(Nova.Tools.N2Str(filterDescriptor.Wert), StringComparison.OrdinalIgnoreCase), False)

            Case FilterOperator.Contains
                Return Function() If(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName)?.Contains(Nova.Tools.N2Str(filterDescriptor.Wert), StringComparison.OrdinalIgnoreCase), False)

            Case FilterOperator.NotContains
                ' Negates the Contains result, so a Nothing property value counts as not
                ' containing and yields True.
                Return Function() Not If(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName)?.Contains(Nova.Tools.N2Str(filterDescriptor.Wert), StringComparison.OrdinalIgnoreCase), False)

            Case FilterOperator.IsNull
                Return Function() ReflectionHelper.GetPropertyValue(obj, propertyName) Is Nothing

            Case FilterOperator.IsNotNull
                Return Function() ReflectionHelper.GetPropertyValue(obj, propertyName) IsNot Nothing

            Case FilterOperator.IsContainedIn
                ' The direction is reversed here: the property value must occur inside Wert. For
                ' example, a value "AB" with Wert "XABY" matches. A Nothing value gives False here
                ' and True for IsNotContainedIn.
                Return Function() ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName) IsNot Nothing AndAlso Nova.Tools.N2Str(filterDescriptor.Wert).Contains(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName), StringComparison.OrdinalIgnoreCase)

            Case FilterOperator.IsNotContainedIn
                Return Function() Not (ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName) IsNot Nothing AndAlso Nova.Tools.N2Str(filterDescriptor.Wert).Contains(ReflectionHelper.GetPropertyValue(Of String)(obj, propertyName), StringComparison.OrdinalIgnoreCase))

            Case Else
                ' Operator values without a branch above throw when the predicate is built.
                Throw New UnhandledEnumValueException(filterDescriptor.FilterOperator)
        End Select
    End Function

    ''' <summary>
    ''' Falls back to the descriptor's own field name when no override exists for it.
    ''' </summary>
    Private Function GetPropertyName(filterDescriptor As FilterDescriptor) As String
        If Me.NameOverrides.ContainsKey(filterDescriptor.Feldname) Then
            Return Me.NameOverrides(filterDescriptor.Feldname)
        Else
            Return filterDescriptor.Feldname
        End If
    End Function

    Public Sub Reset()
        ' Assigning an empty list runs a filter pass that restores all elements. Sort descriptors
        ' become an empty list, not the subclass default.
        Me.FilterDescriptors = New List(Of FilterDescriptor)()
        Me.SortDescriptors = New List(Of SortDescriptor)()

    End Sub
End Class

End Namespace
