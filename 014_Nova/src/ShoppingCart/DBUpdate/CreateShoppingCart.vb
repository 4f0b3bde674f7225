' Creates the database schema for shopping carts: a cart header table and a positions table, each
' with an identity primary key, supporting indexes and unique constraints, and a foreign key from
' positions to their cart. Update runs each DDL statement in turn through
' DataFactory.Executer(...).NonQuery(), so the order matters. Each table must exist before its
' keys and indexes are added, and the foreign key comes last, once both primary keys exist. No
' statement checks for existing objects, so Update expects neither table to exist yet; CREATE
' TABLE on an existing name raises an error.
Namespace ShoppingCart.DBUpdate
Public Class CreateShoppingCart
    Inherits Nova.DBUpdate.BaseTask

    Public Sub New()
        MyBase.New("SHOPPINGCART", 1, "Erstellt die Grundstruktur der Tabellen ShoppingCart und ShoppingCartPositions")
    End Sub

    ''' <summary>
    ''' Each statement is sent on its own, so an error in a later step leaves the objects created by
    ''' earlier steps in place.
    ''' </summary>
    Public Overrides Sub Update()
        Dim strSQL As String
        
        ' OrderDate is the only nullable column here: a null value marks a cart that has not been
        ' ordered yet, which is what ShoppingCart.IsOrdered tests.
        strSQL = "CREATE TABLE dbo.ShoppingCart " & _
                "	( " & _
                "	ShoppingCartID int NOT NULL IDENTITY (1, 1), " & _
                "	SysProfileID int NOT NULL, " & _
                "	CreatedDate datetime NOT NULL, " & _
                "	OrderDate datetime NULL " & _
                "	)  ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()
        
        strSQL = "ALTER TABLE dbo.ShoppingCart ADD CONSTRAINT " & _
                "	PK_ShoppingCart PRIMARY KEY CLUSTERED " & _
                "	( " & _
                "	ShoppingCartID " & _
                "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' Lets lookups of a profile's carts by SysProfileID use an index rather than a table scan.
        strSQL = "CREATE NONCLUSTERED INDEX IX_ShoppingCart_SysProfileID ON dbo.ShoppingCart " & _
                "	( " & _
                "	SysProfileID " & _
                "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' The composite index also covers filtering a profile's carts by OrderDate, including the
        ' null OrderDate of unordered carts.
        strSQL = "CREATE NONCLUSTERED INDEX IX_ShoppingCart_SysProfileID_OrderDate ON dbo.ShoppingCart " & _
                "	( " & _
                "	SysProfileID, " & _
                "	OrderDate " & _
                "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' Description, prices and Quantity are nullable; Position maps null prices to an empty
        ' DBDecimal rather than zero.
        strSQL = "CREATE TABLE dbo.ShoppingCartPositions " & _
                "	( " & _
                "	ShoppingCartPositionID int NOT NULL IDENTITY (1, 1), " & _
                "	ShoppingCartID int NOT NULL, " & _
                "	Position int NOT NULL, " & _
                "	OrderCode nvarchar(50) NOT NULL, " & _
                "	Description nvarchar(200) NULL, " & _
                "	UnitPrice decimal(18, 2) NULL, " & _
                "	Quantity int NULL, " & _
                "	TotalPrice decimal(18, 2) NULL " & _
                "	)  ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        strSQL = "ALTER TABLE dbo.ShoppingCartPositions ADD CONSTRAINT " & _
                "	PK_ShoppingCartPositions PRIMARY KEY CLUSTERED " & _
                "	( " & _
                "	ShoppingCartPositionID " & _
                "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        strSQL = "CREATE NONCLUSTERED INDEX IX_ShoppingCartPositions_ShoppingCartID ON dbo.ShoppingCartPositions " & _
                "	( " & _
                "	ShoppingCartID " & _
                "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' No two rows of one cart may share a position number; ShoppingCart.InnerUpdate renumbers
        ' positions 1..n on save to keep them contiguous.
        strSQL = "ALTER TABLE dbo.ShoppingCartPositions ADD CONSTRAINT " & _
                 "	IX_ShoppingCartPositions_ShoppingCartID_Position UNIQUE NONCLUSTERED " & _
                 "	( " & _
                 "	ShoppingCartID, " & _
                 "	Position " & _
                 "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' Each order code may appear at most once per cart, matching NewPosition's default of
        ' adding the quantity to the existing position with the same code.
        strSQL = "ALTER TABLE dbo.ShoppingCartPositions ADD CONSTRAINT " & _
                 "	IX_ShoppingCartPositions_ShoppingCartID_OrderCode UNIQUE NONCLUSTERED " & _
                 "	( " & _
                 "	ShoppingCartID, " & _
                 "	OrderCode " & _
                 "	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        DataFactory.Executer(strSQL).NonQuery()

        ' With ON DELETE NO ACTION, a cart row cannot be deleted while positions still reference
        ' it, which is why ShoppingCart.InnerDelete deletes its positions before the base delete
        ' runs.
        strSQL = "ALTER TABLE dbo.ShoppingCartPositions ADD CONSTRAINT " & _
            "	FK_ShoppingCartPositions_ShoppingCart FOREIGN KEY " & _
            "	( " & _
            "	ShoppingCartID " & _
            "	) REFERENCES dbo.ShoppingCart " & _
            "	( " & _
            "	ShoppingCartID " & _
            "	) ON UPDATE  NO ACTION " & _
            "	 ON DELETE  NO ACTION"
        DataFactory.Executer(strSQL).NonQuery()

    End Sub

End Class
End Namespace
