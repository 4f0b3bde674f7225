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

    End Class

End Namespace
