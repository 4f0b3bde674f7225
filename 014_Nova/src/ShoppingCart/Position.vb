' Maps one row of ShoppingCartPositions as a database object bound to the "shoppingcart" data
' factory. Read-only properties return column values through the N2Int/N2Str/N2Dec helpers and
' return the type default (0 or Nothing) when Exists is false. Prices are wrapped in DBDecimal so
' a null column stays distinguishable from zero. Before every save, InnerUpdate recomputes
' TotalPrice from Quantity and UnitPrice and writes it into the row, so the stored total always
' follows those two values.
Imports Nova.DBObject


Namespace ShoppingCart
<DBDataFactory("shoppingcart")> _
<DBMapping("ShoppingCartPositions", "ShoppingCartPositionID", DBMapping.MappingCheckID.Enabled)> _
Public Class Position
    Inherits Nova.DBObject.DBObject


    Public Sub New()
    End Sub

    Public Sub New(ByVal pDBObjectArgs As DBObjectArgs)
        MyBase.New(pDBObjectArgs)
    End Sub

    Public ReadOnly Property ShoppingCartID() As Integer
        Get
            ' Returning Nothing from an Integer property yields 0, so a missing row and a stored 0
            ' look the same to callers.
            If Not Exists Then
                Return Nothing
            End If
            ShoppingCartID = N2Int(Row("ShoppingCartID"))
        End Get
    End Property

    Public ReadOnly Property Position() As Integer
        Get
            If Not Exists Then
                Return Nothing
            End If
            Position = N2Int(Row("Position"))
        End Get
    End Property

    Public ReadOnly Property OrderCode() As String
        Get
            If Not Exists Then
                Return Nothing
            End If
            OrderCode = N2Str(Row("OrderCode"))
        End Get
    End Property


    Public ReadOnly Property Description() As String
        Get
            If Not Exists Then
                Return Nothing
            End If
            Description = N2Str(Row("Description"))
        End Get
    End Property

    ''' <summary>
    ''' Exposed as Decimal over an int column; ShoppingCart.NewPosition adds the requested amount to
    ''' this value when it merges into an existing position.
    ''' </summary>
    Public ReadOnly Property Quantity() As Decimal
        Get
            If Not Exists Then
                Return Nothing
            End If
            Quantity = N2Dec(Row("Quantity"))
        End Get
    End Property

    ''' <summary>
    ''' An empty DBDecimal stands for both a missing row and a null UnitPrice column; GetTotalPrice
    ''' tests this with IsEmpty.
    ''' </summary>
    Public ReadOnly Property UnitPrice() As Nova.Types.DBDecimal
        Get
            If Not Exists Then
                UnitPrice = New Types.DBDecimal(Nothing)
            Else
                UnitPrice = New Types.DBDecimal(Row("UnitPrice"))
            End If
        End Get
    End Property

    Public ReadOnly Property TotalPrice() As Nova.Types.DBDecimal
        Get
            If Not Exists Then
                TotalPrice = New Types.DBDecimal(Nothing)
            Else
                TotalPrice = New Types.DBDecimal(Row("TotalPrice"))
            End If
        End Get
    End Property

    ''' <summary>
    ''' Example: Quantity 3 and UnitPrice 2.50 give 7.50. With a null UnitPrice the result is empty,
    ''' and InnerUpdate then stores DBNull. Subclasses may override this to change the pricing.
    ''' </summary>
    Protected Overridable Function GetTotalPrice() As Nova.Types.DBDecimal
        If UnitPrice.IsEmpty Then
            Return New Types.DBDecimal(Nothing)
        Else
            Return New Types.DBDecimal(Quantity * UnitPrice.Value)
        End If
    End Function

    ''' <summary>
    ''' The local TotalPrice shadows the property of the same name. The value is written into Row
    ''' before the base update so the computed total is saved in the same write.
    ''' </summary>
    Protected Overrides Sub InnerUpdate()
        Dim TotalPrice As Types.DBDecimal

        TotalPrice = GetTotalPrice()
        If TotalPrice.IsEmpty Then
            Row("TotalPrice") = DBNull.Value
        Else
            Row("TotalPrice") = TotalPrice.Value
        End If
        MyBase.InnerUpdate()
    End Sub

End Class
End Namespace
