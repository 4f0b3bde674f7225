' A dialog that lets the user give each report on a computer a printer and a paper tray, edited in
' a grid and saved back to the ReportPrinterMapping table. Setting Factory loads the computer's
' mapping rows and a lookup of every installed printer's paper sources, so it must happen before
' the form loads and binds them. The tray column is unbound: fetches turn the stored PaperSource
' raw kind into a tray name and updates turn the name back. Any row change enables the apply
' button, and both buttons save through WriteData, which disables it again.
Option Explicit On


Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid
Imports Nova.Utility

Namespace Printing
''' <summary>
''' Zuordnung von Formularen an Drucker
''' </summary>
Public Class frmReportPrinterMapping


#Region "Membervariablen"
    ''' <summary>
    ''' Defaults to the local computer; GetReports loads only the rows whose ComputerName matches
    ''' this value.
    ''' </summary>
    Private mstrMachineName As String = Environment.MachineName
    Private mFactory As Utility.DataFactory
    Private WithEvents mdtReports As DataTable
    ''' <summary>
    ''' Maps each printer name to its PrinterSettings.PaperSourceCollection, filled once when
    ''' Factory is set, so trays are read from this snapshot and not from the live printer.
    ''' </summary>
    Private mDruckerSchaechte As Hashtable
#End Region

#Region "Inizialisierung"

    Public Property MachineName() As String
        Get
            Return mstrMachineName
        End Get
        Set(ByVal pstrMachineName As String)
            mstrMachineName = pstrMachineName
            If mdtReports IsNot Nothing Then
                mdtReports = GetReports()
            End If
        End Set
    End Property

    Public Property Factory() As DataFactory
        Get
            Return mFactory
        End Get
        Set(ByVal pdcfDataFactory As DataFactory)
            mFactory = pdcfDataFactory
            mdtReports = GetReports()
            mDruckerSchaechte = GetDruckerSchaechte()
        End Set
    End Property

    Private Sub frmFormularDruckerZuordnung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dgrFormularDruckerZuordnung.SetDataBinding(mdtReports, "", True)
        ddDruckername.SetDataBinding(GetDrucker, "", True)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        WriteData()

    End Sub

    Private Sub cmdUebernehmen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUebernehmen.Click
        WriteData()
    End Sub

#End Region

#Region "Events für DBGrid"
    ''' <summary>
    ''' After a printer is picked from its dropdown, the current column jumps to the tray column so
    ''' the tray is chosen next; the name test ignores case through ToUpper.
    ''' </summary>
    Private Sub dgrFormularDruckerZuordnung_ComboSelect(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles dgrFormularDruckerZuordnung.ComboSelect
        If e.Column.Name.ToUpper = "DRUCKERNAME" Then
            dgrFormularDruckerZuordnung.Col = dgrFormularDruckerZuordnung.Columns.IndexOf(dgrFormularDruckerZuordnung.Columns("Druckerschacht"))
        End If
    End Sub

    Private Sub dgrFormularDruckerZuordnung_RowColChange(ByVal sender As Object, ByVal e As RowColChangeEventArgs) Handles dgrFormularDruckerZuordnung.RowColChange
        Dim drwFormularDruckerZuordnung As DataRow
        ' The grid row index is used directly as the position in mdtReports, so both must keep the
        ' same order.
        drwFormularDruckerZuordnung = mdtReports.Rows(dgrFormularDruckerZuordnung.Row)

        ' Shows a 1-based position, for example row index 2 of 10 rows gives "3 von 10".
        dgrFormularDruckerZuordnung.Caption = dgrFormularDruckerZuordnung.Row + 1 & " von " & dgrFormularDruckerZuordnung.RowCount
        ' The tray list is rebuilt only when the row changes, not on a column move within the same
        ' row.
        If e.LastRow <> dgrFormularDruckerZuordnung.Row Then
            Cursor.Current = Cursors.WaitCursor
            ' For an empty or unknown printer GetDruckerSchaechteList returns Nothing, and the
            ' dropdown is bound to that.
            ddDruckerschacht.SetDataBinding(GetDruckerSchaechteList(N2Str(drwFormularDruckerZuordnung.Item("PrinterName"))), "", True)
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub dgrFormularDruckerZuordnung_UnboundColumnFetch(ByVal sender As Object, ByVal e As UnboundColumnFetchEventArgs) Handles dgrFormularDruckerZuordnung.UnboundColumnFetch
        Dim drwFormularDruckerZuordnung As DataRow
        drwFormularDruckerZuordnung = mdtReports.Rows(e.Row)

        ' For example, a stored PaperSource of 7 shows the name of the tray whose RawKind is 7 on
        ' the row's printer, or nothing if the printer lacks such a tray.
        e.Value = GetDruckerschachtName(N2Str(drwFormularDruckerZuordnung.Item("PrinterName")), N2Int(drwFormularDruckerZuordnung.Item("PaperSource")))
    End Sub

    Private Sub dgrFormularDruckerZuordnung_UnboundColumnUpdated(ByVal sender As Object, ByVal e As UnboundColumnFetchEventArgs) Handles dgrFormularDruckerZuordnung.UnboundColumnUpdated
        Dim drwFormularDruckerZuordnung As DataRow
        Dim strDruckerschacht As String
        Dim intDruckerschachtID As Integer

        drwFormularDruckerZuordnung = mdtReports.Rows(e.Row)
        strDruckerschacht = e.Value

        ' An empty tray name leaves PaperSource as it was.
        If strDruckerschacht.Length > 0 Then
            intDruckerschachtID = GetDruckerschachtID(N2Str(drwFormularDruckerZuordnung.Item("PrinterName")), strDruckerschacht)
            ' An unknown printer or tray name gives 0, which is stored as a null PaperSource
            ' rather than 0.
            If intDruckerschachtID = 0 Then
                drwFormularDruckerZuordnung.Item("PaperSource") = DBNull.Value
            Else

                drwFormularDruckerZuordnung.Item("PaperSource") = intDruckerschachtID
            End If
        End If
    End Sub

    Private Sub dgrFormularDruckerZuordnung_AfterColUpdate(ByVal sender As Object, ByVal e As ColEventArgs) Handles dgrFormularDruckerZuordnung.AfterColUpdate
        Dim drwFormulardruckerZuordnung As DataRow
        drwFormulardruckerZuordnung = mdtReports.Rows(dgrFormularDruckerZuordnung.Row)
        ' A new printer needs a new tray list; the row's stored PaperSource is not cleared here.
        If e.Column.Name.ToUpper = "DRUCKERNAME" Then
            ddDruckerschacht.SetDataBinding(GetDruckerSchaechteList(N2Str(drwFormulardruckerZuordnung.Item("PrinterName"))), "", True)
        End If
    End Sub

#End Region

#Region "Events für DataTable"
    Private Sub mdtFormulare_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles mdtReports.RowChanged
        ' Any change to a mapping row means there is unsaved data, so apply becomes available.
        cmdUebernehmen.Enabled = True
    End Sub
#End Region

#Region "Datenbankzugriff"
    ''' <summary>
    ''' Lesen Zugewiesene Drucker
    ''' </summary>
    Private Function GetReports() As DataTable
        Dim strSelect As String

        ' Rows come sorted by report name, which sets the grid order.
        strSelect = "SELECT * FROM ReportPrinterMapping WHERE ComputerName = @ComputerName ORDER BY Report"
        Return mFactory.GetDataTable(strSelect, "@ComputerName", mstrMachineName)
    End Function

    ''' <summary>
    ''' Lesen der auf dem Computer installierten Drucker 
    ''' </summary>
    Private Function GetDrucker() As DataTable
        Dim strDrucker As String
        Dim drwNew As DataRow
        Dim dtblTable As New DataTable

        dtblTable.Columns.Add("DruckerName")
        For Each strDrucker In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            drwNew = dtblTable.NewRow
            drwNew("DruckerName") = strDrucker
            dtblTable.Rows.Add(drwNew)
        Next
        ' Accepting the rows leaves them unchanged, as this table only feeds the printer dropdown.
        dtblTable.AcceptChanges()
        Return dtblTable
    End Function

    Private Function GetDruckerschachtName(pstrDruckerName As String, pintRawKind As Integer) As String
        ' The empty check comes first because a Hashtable lookup with a Nothing key throws.
        If pstrDruckerName Is Nothing OrElse pstrDruckerName.Length = 0 Then
            Return Nothing
        End If

        If mDruckerSchaechte(pstrDruckerName) Is Nothing Then
            Return Nothing
        End If

        ' The first tray with a matching RawKind wins; no match returns Nothing.
        For Each objPaperSource As PaperSource In CType(mDruckerSchaechte(pstrDruckerName), PrinterSettings.PaperSourceCollection)
            If objPaperSource.RawKind = pintRawKind Then
                Return objPaperSource.SourceName
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' An empty or not installed printer, like an unknown tray, gives 0.
    ''' </summary>
    Private Function GetDruckerschachtID(pstrDruckerName As String, pstrSourceName As String) As Integer
        If mDruckerSchaechte(pstrDruckerName) Is Nothing Then
            Return 0
        End If

        For Each objPaperSource As PaperSource In CType(mDruckerSchaechte(pstrDruckerName), PrinterSettings.PaperSourceCollection)
            ' Matches the tray by its exact displayed name, the first match wins.
            If objPaperSource.SourceName = pstrSourceName Then
                Return objPaperSource.RawKind
            End If
        Next
        Return 0
    End Function

    Private Function GetDruckerSchaechteList(pstrDruckerName As String) As DataTable
        Dim objDruckerSchaechte As DataTable = New DataTable
        Dim drw As DataRow
        Dim objPaperSource As PaperSource

        ' Nothing is returned for an empty printer name or one missing from the lookup, otherwise
        ' a one-column table of tray names in the printer's own order.
        If pstrDruckerName Is Nothing OrElse pstrDruckerName.Length = 0 Then
            Return Nothing
        Else
            If mDruckerSchaechte(pstrDruckerName) Is Nothing Then
                Return Nothing
            Else
                objDruckerSchaechte.Columns.Add("Druckerschacht", GetType(String))
                For Each objPaperSource In CType(mDruckerSchaechte(pstrDruckerName), PrinterSettings.PaperSourceCollection)
                    drw = objDruckerSchaechte.NewRow()
                    drw.Item("Druckerschacht") = objPaperSource.SourceName
                    objDruckerSchaechte.Rows.Add(drw)
                Next
                Return objDruckerSchaechte
            End If
        End If
    End Function

    Private Function GetDruckerSchaechte() As Hashtable
        Dim objReturn As Hashtable = New Hashtable
        Dim objSetting As PrinterSettings
        For Each objSetting In GetPrinters()
            ' Add throws if the same printer name came twice.
            objReturn.Add(objSetting.PrinterName, objSetting.PaperSources)
        Next
        Return objReturn
    End Function

    ''' <summary>
    ''' liefert die installierten Drucker
    ''' </summary>
    Public Function GetPrinters() As PrinterSettings()
        Dim objReturn As PrinterSettings()
        Dim intCount As Integer
        Dim strPrinterName As String
        Dim ObjPrinterSetting As System.Drawing.Printing.PrinterSettings

        ' Sized to the installed printer count; with no printers ReDim to -1 gives an empty array
        ' and the loop does not run.
        ReDim objReturn(PrinterSettings.InstalledPrinters.Count - 1)
        For Each strPrinterName In PrinterSettings.InstalledPrinters
            ' Each printer gets its own PrinterSettings so its PaperSources reflect that printer.
            ObjPrinterSetting = New PrinterSettings
            ObjPrinterSetting.PrinterName = strPrinterName
            objReturn(intCount) = ObjPrinterSetting
            intCount += 1
        Next
        Return objReturn
    End Function

    Private Sub WriteData()
        ' Saves the pending inserts, edits and deletes in mdtReports through the factory, which is
        ' given the table's select statement.
        mFactory.Update("SELECT * FROM ReportPrinterMapping", mdtReports)
        ' Disabled until the next row change marks new data to save.
        cmdUebernehmen.Enabled = False
    End Sub
#End Region

End Class

#Region "EventArgs"
''' <summary>
''' Carries a printer name fixed at construction plus a paper source collection that starts as
''' Nothing until set.
''' </summary>
Public Class PaperSourceEventArgs
    Inherits EventArgs

    Private mstrPrinterName As String
    Private mPaperSources As PrinterSettings.PaperSourceCollection

    Public Sub New(ByVal pstrPrinterName As String)
        mstrPrinterName = pstrPrinterName
    End Sub

    Public ReadOnly Property PrinterName() As String
        Get
            Return mstrPrinterName
        End Get

    End Property

    Public Property PaperSources() As PrinterSettings.PaperSourceCollection
        Get
            Return mPaperSources
        End Get
        Set(ByVal value As PrinterSettings.PaperSourceCollection)
            mPaperSources = value
        End Set
    End Property

End Class
#End Region

End Namespace
