Imports System.Xml
Imports Nova.ApplicationUpdate.Utility

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class ExceptionHandlerTests

        <Fact>
        Public Sub PublishXmlWritesMessageTypeAndStack()
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "exc006_" & Guid.NewGuid().ToString("N") & ".xml")
            Try
                Dim caught As Exception = Nothing
                Try
                    Throw New InvalidOperationException("Datei &#252;berschrieben")
                Catch ex As Exception
                    caught = ex
                End Try
                Dim handler As New ExceptionHandler(caught)
                handler.PublishXML(file)

                Dim doc As New XmlDocument
                doc.Load(file)
                Assert.Equal("Datei überschrieben", doc.SelectSingleNode("/xml/exception/message").InnerText.Trim())
                Assert.Equal("System.InvalidOperationException", doc.SelectSingleNode("/xml/exception/type").InnerText.Trim())
                Assert.Contains("PublishXmlWritesMessageTypeAndStack", doc.SelectSingleNode("/xml/exception/stack").InnerText)
                Assert.NotNull(doc.SelectSingleNode("/xml/assemblies/executing"))
            Finally
                IO.File.Delete(file)
            End Try
        End Sub

        <Fact>
        Public Sub PrintingTwiceWithOneDocumentGivesTheSamePages()
            Dim handler As New ExceptionHandler(New InvalidOperationException(String.Join(vbCrLf, Enumerable.Range(1, 150).Select(Function(i) "Zeile " & i))))
            Using doc As New Drawing.Printing.PrintDocument()
                Dim preview As New Drawing.Printing.PreviewPrintController()
                doc.PrintController = preview
                handler.Print(doc)
                Dim first = preview.GetPreviewPageInfo().Length
                handler.Print(doc)
                Assert.Equal(first, preview.GetPreviewPageInfo().Length)
            End Using
        End Sub

    End Class

End Namespace
