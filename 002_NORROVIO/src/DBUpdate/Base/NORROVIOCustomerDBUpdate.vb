' Base for one step of the customer database upgrade: subclasses make their change in Update, and
' Run then records their Version in DBParameter.
Imports Nova.Utility

Namespace DBUpdate.Base
    Public MustInherit Class NORROVIOCustomerDBUpdate

        Sub New(version As Double, dataFactory As Nova.Utility.DataFactory)
            Me.Version = version
            Me.DataFactory = dataFactory
        End Sub

        Property Version As Double

        Property DataFactory As DataFactory

        Protected MustOverride Sub Update()

        Public Sub Run()
            ' If Update throws, the version write is skipped and this step stays pending.
            Update()

            Dim sql As String

            sql = "UPDATE DBParameter
                         SET Version = @Version"
            DataFactory.Executer(sql, New With {Version}).NonQuery()
        End Sub

    End Class

End Namespace
