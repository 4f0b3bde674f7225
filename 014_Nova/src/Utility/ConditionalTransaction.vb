Imports PELNOVAN.Tools.Extensions

Namespace Utility

  ''' <summary>
  ''' <para>
  ''' Diese Klasse kann Methoden, die Lese- und/oder Schreibzugriffe auf eine Datenbank ausführen, dazu bringen, eine Transaktion automatisch
  ''' zu starten, wenn dies nötig ist. Wird bereits eine Transaktion ausgeführt, passiert nichts weiter. Wird die Transaktion beim Erhalt von
  ''' <see cref="Commit"/> erfolgreich beendet, wird sie ausgeführt. Bei Abbruch der Transaktion oder ausbleibender Meldung seitens der aufgerufenen Methode
  ''' wird bei der Disposal der Klasse <see cref="Dispose"/> ein Rollback ausgeführt, sofern bis dahin keine Commitment erhalten wurde.
  ''' </para>
  ''' <para>
  ''' Diese Klasse sollte somit in eine Using Anweisung eingebunden werden, so daß Änderungen auf einer Datenbank automatisch rückgängig gemacht
  ''' werden können, wenn Sie verwendet wird. Es gilt also, die Commitment der Transaktion ausdrücklich anzufordern, wenn die Transaktion als erfolgreich
  ''' abgeschlossen durchgeführt werden konnte.
  ''' </para>
  ''' </summary>
  ''' <example>
  ''' In Visual Basic:
  ''' <code lang="VB">
  ''' Sub SchreibzugriffAufDatenbankAusführen()
  '''   Using tas As New ConditionalTransaction(Factory)
  '''     InsertData()
  '''     tas.Commit
  '''   End Using
  ''' End Sub
  '''
  ''' Sub InsertData()
  '''   Using tas As New ConditionalTransaction(Factory)
  '''     CreateNewDatabaseContent()
  '''     tas.Commit
  '''   End Using
  ''' End Sub
  ''' </code>
  ''' </example>
  Public Class ConditionalTransaction
    Implements IDisposable

    Private ReadOnly _dataFactory As DataFactory
    Private ReadOnly _transactionNecessary As Boolean
    Private _commitSuccessful As Boolean

#Region " Constructor "

    ''' <summary>
    ''' Bereitet die Datenquelle vor
    ''' </summary>
    ''' <param name="dataFactory">The DataFactory repsonsible for the current database</param>
    ''' <exception cref="ArgumentNullException">If dataFactory is Nothing.</exception>
    Public Sub New(ByVal dataFactory As DataFactory)
      dataFactory.Check4ArgumentNull(NameOf(dataFactory), Nothing)

      _dataFactory = dataFactory
      ' Only the instance that finds no running transaction owns one. A nested instance sees the
      ' outer transaction and never begins, commits or rolls back itself, so inner Commit calls
      ' only mark success.
      _transactionNecessary = _dataFactory.Transaction Is Nothing
      _commitSuccessful = False
      If _transactionNecessary Then _dataFactory.TransactionBegin()
    End Sub

#End Region

#Region " Public routines "

    ''' <summary>
    ''' Startet die Transaktion. Muss aufgerufen werden, sobald alle Änderungen an der Datenbasis vorgenommen wurden.
    ''' </summary>
    Public Sub Commit()
      ' If TransactionCommit throws, the flag stays False, so Dispose still attempts the rollback.
      If _transactionNecessary Then _dataFactory.TransactionCommit()
      _commitSuccessful = True
    End Sub

#End Region

#Region " Dispose stuff "

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
      ' Leaving the Using block without Commit rolls back the whole outer transaction, including
      ' work by nested instances that did call Commit.
      If _transactionNecessary AndAlso Not _commitSuccessful Then _dataFactory.TransactionRollback()
    End Sub

#End Region

  End Class
End Namespace
