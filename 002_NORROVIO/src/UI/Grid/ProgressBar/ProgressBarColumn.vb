' Declares a Decimal grid column whose data-row cells are drawn by ProgressBarCellElement, while
' every other row kind gets the base cell type. Both constructors run the same setup.
#Region "Option"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports"


Imports NORROVIO.DriveControl.Entities
Imports Telerik.WinControls.UI

#End Region

Namespace UI.Grid.ProgressBar

    Public Class ProgressBarColumn
        Inherits GridViewDecimalColumn

#Region "Constructor"

        Public Sub New()
            MyBase.New()

            SetDataType()
        End Sub

        Public Sub New(ByVal fieldName As System.String)
            MyBase.New(fieldName)

            SetDataType()
        End Sub

#End Region

#Region "Methods"

        Public Overrides Function GetCellType(ByVal row As Telerik.WinControls.UI.GridViewRowInfo) As System.Type
            If TypeOf row Is Telerik.WinControls.UI.GridViewDataRowInfo Then
                Return GetType(ProgressBarCellElement)
            Else
                Return MyBase.GetCellType(row)
            End If
        End Function

        ''' <summary>
        ''' Called from both constructors, so every instance has the Decimal type and no spin
        ''' buttons.
        ''' </summary>
        Private Sub SetDataType()
            Me.DataType = GetType(Decimal)
            Me.ShowUpDownButtons = False
        End Sub

#End Region

    End Class

End Namespace
