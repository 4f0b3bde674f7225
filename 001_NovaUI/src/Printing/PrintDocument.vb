' Wraps a C1PrintDocument with a copy count and sends it to a printer. The instance Print takes
' printer settings from the document's report mapping when it has one, otherwise fresh default
' settings. It then sets the copy count and hands off to the shared Print. The shared Print routes
' through the document's own IPrintProvider when it implements one, and afterwards notifies the
' document through IOnAfterPrint. Dispose disposes the wrapped document.
Imports C1.C1Preview
Imports System.Drawing.Printing

Namespace Printing
Public Class PrintDocument
    Implements IDisposable

    ''' <summary>
    ''' Stays 1 unless the two-argument constructor or the Copies setter changes it.
    ''' </summary>
    Private mintCopies As Int16 = 1
    Private mDocument As C1PrintDocument

    Friend Shared Sub Print(printerSettings As PrinterSettings, document As C1PrintDocument, ignoreOutputRange As Boolean)
        Dim printProvider = TryCast(document, IPrintProvider)
        If printProvider Is Nothing Then
            ' A FromPage of 0 means no range was chosen; with FromPage 2 and ToPage 5 only pages 2
            ' to 5 print, unless ignoreOutputRange forces the whole document.
            If printerSettings.FromPage > 0 AndAlso Not ignoreOutputRange Then
                document.Print(printerSettings, New OutputRange(printerSettings.FromPage, printerSettings.ToPage))
            Else
                document.Print(printerSettings)
            End If
        Else
            If printerSettings.FromPage > 0 AndAlso Not ignoreOutputRange Then
                printProvider.PrintDocument(printerSettings, New OutputRange(printerSettings.FromPage, printerSettings.ToPage))
            Else
                printProvider.PrintDocument(printerSettings)
            End If
        End If

        ' Fire notification event
        Dim onAfterPrint = TryCast(document, IOnAfterPrint)
        ' Reached only if printing returned without throwing.
        If onAfterPrint IsNot Nothing Then
            onAfterPrint.OnAfterPrint()
        End If
    End Sub

    Public Sub New(pDocument As C1PrintDocument)
        mDocument = pDocument
    End Sub

    Public Sub New(pDocument As C1PrintDocument, pintCopies As Int16)
        Me.New(pDocument)
        mintCopies = pintCopies
    End Sub

    Public Property Copies As Int16
        Get
            Return mintCopies
        End Get
        Set(value As Int16)
            mintCopies = value
        End Set
    End Property

    Public Property Document As C1PrintDocument
        Get
            Return mDocument
        End Get
        Set(value As C1PrintDocument)
            mDocument = value
        End Set
    End Property

    Public Sub Print()
        Dim printerSettings As PrinterSettings
        Dim report = TryCast(Document, IReportMapping)
        If report Is Nothing Then
            printerSettings = New PrinterSettings()
        Else
            ' The copy count below is written onto whatever settings object the report supplies.
            printerSettings = report.Report.PrinterSettings
        End If
        printerSettings.Copies = Copies
        Print(printerSettings, Document, False)
    End Sub

    ''' <summary>
    ''' The wrapper owns the document, so the document must not be used after this runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Document IsNot Nothing Then
            Document.Dispose()
        End If
    End Sub

End Class
End Namespace
