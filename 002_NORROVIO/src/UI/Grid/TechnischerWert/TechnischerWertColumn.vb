' Decimal column whose values belong to a Maß and an Einheit. Setting EinheitenID looks up the
' matching Einheit for the current MassID and raises EinheitGeändert with it, or with Nothing when
' the ID is cleared. MassID must therefore be set before EinheitenID.
' TechnischerWertFilterCellElement reads MitLeererEinheit to choose its dropdown list. Data rows
' are drawn with TechnischerWertCellElement.
#Region "Option"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports"

Imports NORROVIO.DriveControl.Entities
Imports Telerik.WinControls.UI

#End Region

Namespace UI.Grid.TechnischerWert

    Public Class TechnischerWertColumn
        Inherits GridViewDecimalColumn

#Region "Fields"

        Private _einheitenID As Short?

        Private _MassID As DriveControl.Einheiten.Maß

        Private _MitLeererEinheit As Boolean

#End Region

#Region "Events"

        ''' <summary>
        ''' Raised on every EinheitenID assignment, even when the value has not changed.
        ''' </summary>
        Public Event EinheitGeändert As EventHandler(Of [Lib].EventArgs.EinheitChangedEventArgs)

#End Region

#Region "Constructor"

        Public Sub New(ByVal fieldName As System.String)
            MyBase.New(fieldName)
        End Sub

#End Region

#Region "Properties"

        Public Property MassID() As DriveControl.Einheiten.Maß
            Get
                Return _MassID
            End Get
            Set(value As DriveControl.Einheiten.Maß)
                _MassID = value
            End Set
        End Property

        Public Property EinheitenID() As Short?
            Get
                Return _einheitenID
            End Get
            Set(value As Short?)
                _einheitenID = value

                ' Stays Nothing when the ID is cleared, so handlers receive Nothing in that case.
                Dim Einheit As Einheit = Nothing
                If value.HasValue Then
                    ' The lookup uses the current MassID, so an ID paired with the wrong Maß finds
                    ' a different Einheit.
                    Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(MassID, value.Value)
                End If

                RaiseEvent EinheitGeändert(Me, New [Lib].EventArgs.EinheitChangedEventArgs(Einheit))
            End Set
        End Property

        ''' <summary>
        ''' When True, the filter cell offers a list with an empty entry and starts without an
        ''' Einheit.
        ''' </summary>
        Public Property MitLeererEinheit() As Boolean
            Get
                Return _MitLeererEinheit
            End Get
            Set(value As Boolean)
                _MitLeererEinheit = value
            End Set
        End Property

#End Region

#Region "Overrides"

        Public Overrides Function GetCellType(ByVal row As GridViewRowInfo) As System.Type
            If TypeOf row Is GridViewDataRowInfo Then
                Return GetType(TechnischerWertCellElement)
            Else
                Return MyBase.GetCellType(row)
            End If
        End Function

#End Region

    End Class

End Namespace
