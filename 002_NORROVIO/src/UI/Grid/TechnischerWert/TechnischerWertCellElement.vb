' Data cell for TechnischerWertColumn in data rows. It adds no child elements or content handling,
' so values display as in an ordinary data cell with the standard data cell theme. IsCompatible
' restricts reuse to that column type in data rows.
#Region "Option"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports"

Imports Telerik.WinControls
Imports Telerik.WinControls.UI

#End Region

Namespace UI.Grid.TechnischerWert

    Public Class TechnischerWertCellElement
        Inherits GridDataCellElement

#Region "Constructor"

        Public Sub New(ByVal column As GridViewColumn, ByVal row As GridRowElement)
            MyBase.New(column, row)
        End Sub

#End Region

#Region "Overrides"

        ''' <summary>
        ''' Keeps the grid from reusing this element for other columns or for non-data rows.
        ''' </summary>
        Public Overrides Function IsCompatible(ByVal data As GridViewColumn, ByVal context As System.Object) As Boolean
            Return TypeOf data Is TechnischerWertColumn AndAlso TypeOf context Is GridDataRowElement
        End Function

        Protected Overrides ReadOnly Property ThemeEffectiveType() As System.Type
            Get
                Return GetType(GridDataCellElement)
            End Get
        End Property

        Protected Overrides Sub DisposeManagedResources()
            MyBase.DisposeManagedResources()
        End Sub

#End Region

    End Class

End Namespace
