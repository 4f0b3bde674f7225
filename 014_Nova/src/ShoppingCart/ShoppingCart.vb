' Maps a row of the ShoppingCart table and owns a lazily loaded list of its positions, typed by T
' so a subclass of Position can be used. Positions is loaded on first access by a query on the
' cart ID and cached in mPositions until Reset clears it. NewPosition either adds quantity to an
' existing position with the same order code or creates and appends a new one, and nothing reaches
' the database until Update. On save, InnerUpdate writes the cart row first, then stamps new
' positions with its ID, deletes removed ones, and renumbers and saves the rest.
Imports Nova.DBObject


Namespace ShoppingCart
<DBDataFactory("shoppingcart")> _
<DBMapping("ShoppingCart", "ShoppingCartID", DBMapping.MappingCheckID.Enabled)> _
Public Class ShoppingCart(Of T As Position)
    Inherits Nova.DBObject.DBObject

    Public Sub New()
    End Sub

    Public Sub New(ByVal pDBObjectArgs As DBObjectArgs)
        MyBase.New(pDBObjectArgs)
    End Sub

    Private mPositions As DBObjectList(Of T)
    ''' <summary>
    ''' Returns Nothing when the cart has no row. AcceptChanges is called right after loading,
    ''' before any caller can add or remove items, so the item states read later in InnerUpdate and
    ''' InnerDelete reflect only later changes.
    ''' </summary>
    Public Overridable ReadOnly Property Positions() As DBObjectList(Of T)
        Get
            If Not Exists Then
                Return Nothing
            End If
            If mPositions Is Nothing Then
                Dim lobjList As New DBObjectBatchLoad(Of T, DBObjectList(Of T))
                lobjList.SQL = "SELECT * FROM ShoppingCartPositions WHERE ShoppingCartID = " & ID
                mPositions = lobjList.BatchLoad
                mPositions.AcceptChanges()
            End If
            Return mPositions
        End Get
    End Property

    Public ReadOnly Property CreatedDate() As Date
        Get
            If Not Exists Then
                Return Nothing
            End If
            CreatedDate = N2Date(Row("CreatedDate"))
        End Get
    End Property

    Public ReadOnly Property OrderDate() As Date
        Get
            If Not Exists Then
                Return Nothing
            End If
            OrderDate = N2Date(Row("OrderDate"))
        End Get
    End Property

    ''' <summary>
    ''' True once OrderDate holds a value; returning Nothing for a missing row yields False.
    ''' </summary>
    Public ReadOnly Property IsOrdered() As Boolean
        Get
            If Not Exists Then
                Return Nothing
            End If
            IsOrdered = Not (Row("OrderDate") Is DBNull.Value)
        End Get
    End Property

    ''' <summary>
    ''' The condition creates a new position when pbAttachOnExistingPos is False or no position has
    ''' this order code. Example: with attach True and an existing "A1" at quantity 2, adding 3
    ''' returns that same object at quantity 5 without appending it again. With attach False, a new
    ''' row is created even if "A1" exists.
    ''' </summary>
    Public Overridable Function NewPosition(ByVal pstrOrderCode As String, ByVal pstrDescription As String, ByVal pdblMenge As Decimal, ByVal pbAttachOnExistingPos As Boolean) As T
        Dim lobjPos As T
        Dim lbAdded As Boolean

        lobjPos = GetPositionByOrderCode(pstrOrderCode)
        If Not pbAttachOnExistingPos OrElse (pbAttachOnExistingPos AndAlso lobjPos Is Nothing) Then
            lobjPos = Activator.CreateInstance(Of T)()
            lobjPos.NewRow()
            lbAdded = True
        End If

        lobjPos.Row("ShoppingCartID") = ID
        ' A new item gets Count + 1, i.e. the next number after the current items; InnerUpdate
        ' renumbers everything on save anyway.
        lobjPos.Row("Position") = Positions.Count + 1
        lobjPos.Row("OrderCode") = pstrOrderCode
        lobjPos.Row("Description") = pstrDescription
        lobjPos.Row("Quantity") = lobjPos.Quantity + pdblMenge
        If lbAdded Then
            ' mPositions is filled here because GetPositionByOrderCode already iterated Positions,
            ' which loads the list.
            mPositions.Add(lobjPos)
        End If
        NewPosition = lobjPos
    End Function

    Public Function NewPosition(ByVal pstrOrderCode As String, ByVal pstrDescription As String, ByVal pdblMenge As Decimal) As T
        NewPosition = NewPosition(pstrOrderCode, pstrDescription, pdblMenge, True)
    End Function

    ''' <summary>
    ''' Linear scan that returns the first position whose OrderCode equals the given code, or
    ''' Nothing when none does.
    ''' </summary>
    Private Function GetPositionByOrderCode(ByVal pstrOrderCode As String) As T
        Dim lobjPos As T

        For Each lobjPos In Positions
            If lobjPos.OrderCode = pstrOrderCode Then
                Return lobjPos
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Dropping the cache makes the next Positions access reload from the database.
    ''' </summary>
    Public Overrides Sub Reset()
        mPositions = Nothing
        MyBase.Reset()
    End Sub

    ''' <summary>
    ''' Deletes every listed position, then any item still tracked in the Removed state, and only
    ''' then the cart itself, the order required by the foreign key on ShoppingCartPositions.
    ''' </summary>
    Protected Overrides Sub InnerDelete()
        Dim lobjPosition As Position

        For Each lobjPosition In Positions
            lobjPosition.Delete()
        Next
        Dim lobjState As DBObjectList(Of T).ItemState
        For Each lobjState In mPositions.ItemStates
            If lobjState.State = DBObjectList(Of T).StateID.Removed Then
                lobjState.Item.Delete()
            End If
        Next
        MyBase.InnerDelete()
    End Sub

    Protected Overrides Sub InnerUpdate()
        Dim lintPosition As Integer = 1

        ' CreatedDate is set only on the first save of a new cart and is left unchanged on later
        ' updates.
        If IsNewRow Then
            Row("CreatedDate") = Date.Now
        End If
        ' The cart row is saved before its positions so that a new cart has its identity ID when
        ' positions are stamped below.
        MyBase.InnerUpdate()

        If Not mPositions Is Nothing Then
            Dim lobjState As DBObjectList(Of T).ItemState

            For Each lobjState In mPositions.ItemStates
                Select Case lobjState.State
                    Case DBObjectList(Of T).StateID.Added
                        ' Positions added before the cart's first save received ShoppingCartID
                        ' while the cart had no ID yet; this restamps them with the saved ID.
                        lobjState.Item.Row("ShoppingCartID") = ID
                    Case DBObjectList(Of T).StateID.Removed
                        lobjState.Item.Delete()
                End Select
            Next
            Dim lobjPosition As Position
            ' Renumbers the remaining positions contiguously from 1. Example: positions 1, 2 and 3
            ' with 2 removed are saved as 1 and 2.
            For Each lobjPosition In mPositions
                lobjPosition.Row("Position") = lintPosition
                lobjPosition.Update()
                lintPosition += 1
            Next
        End If
    End Sub

End Class
End Namespace
