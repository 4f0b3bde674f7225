' Grid column for RadSvgImage values that always reports read-only and never allows grouping. Its
' overriding getters return constants, their setters discard assignments, and the group-by
' expression is empty. The constructor changes the DataType default to RadSvgImage, which matches
' the DefaultValue attribute on DataType. Data rows and new rows use SvgImageCellElement, and
' other rows use the base cell type.
#Region "Imports"

Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

#End Region

Namespace UI.Grid.Svg

    Public Class SvgImageColumn
        Inherits GridViewDataColumn

#Region "Constructor"

        Public Sub New()
            MyBase.New()

            ' Changes the property's default for this column, so DataType reports RadSvgImage
            ' without an explicit assignment.
            Me.SetDefaultValueOverride(GridViewDataColumn.DataTypeProperty, GetType(RadSvgImage))
        End Sub

#End Region

#Region "Overrides"

        <DefaultValue(False)>
        Public Overrides Property AllowGroup() As Boolean
            Get
                Return False
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <DefaultValue(True)>
        Public Overrides Property [ReadOnly]() As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <DefaultValue(GetType(RadSvgImage))>
        Public Overrides Property DataType() As System.Type
            Get
                Return MyBase.DataType
            End Get
            Set(value As System.Type)
                MyBase.DataType = value
            End Set
        End Property

        Public Overrides Function GetCellType(row As GridViewRowInfo) As Type
            ' New rows are included as well, so the add-row also shows images rather than a text
            ' cell.
            If TypeOf row Is GridViewDataRowInfo OrElse TypeOf row Is GridViewNewRowInfo Then
                Return GetType(SvgImageCellElement)
            Else
                Return MyBase.GetCellType(row)
            End If
        End Function

        Public Overrides Function GetDefaultGroupByExpression() As String
            Return ""
        End Function

#End Region

    End Class

End Namespace
