Imports System.IO
Imports Nova.IP

Namespace Nova

    Public Class ToolsTests

        <Fact>
        Public Sub NumberStringAndDateHelpersTreatNullAsEmpty()
            Assert.Equal(0, Global.Nova.Tools.N2Int(DBNull.Value))
            Assert.Equal(42, Global.Nova.Tools.N2Int("42abc"))
            Assert.Equal("", Global.Nova.Tools.N2Str(Nothing))
            Assert.Equal("", Global.Nova.Tools.N2Str(DBNull.Value))
            Assert.Equal(1.5, Global.Nova.Tools.N2Dbl("1.5"))
            Assert.True(Global.Nova.Tools.N2Bool("1"))
            Assert.Equal(DBNull.Value, Global.Nova.Tools.Str2N(""))
            Assert.Equal(DBNull.Value, Global.Nova.Tools.Date2N(Date.MinValue))
#Disable Warning BC40000
            Assert.Equal(Date.FromOADate(0), Global.Nova.Tools.N2Date(DBNull.Value))
#Enable Warning BC40000
            Assert.Null(Global.Nova.DBConvert.ToInt32(DBNull.Value))
            Assert.Equal(7, Global.Nova.DBConvert.ToInt32(7L).Value)
        End Sub

        <Fact>
        Public Sub PathHelpersGiveUsableFolders()
            Assert.Equal("a/b/", Global.Nova.Tools.AddDirSep("a/b"))
            Assert.Equal("a/b/", Global.Nova.Tools.AddDirSep("a/b/"))
            Dim exePath = Global.Nova.Tools.GetExePath()
            Assert.True(Directory.Exists(exePath), exePath)
            Assert.Equal(Path.Combine(exePath, "data", "x.txt"), Global.Nova.Tools.ResolvePath("%APP%/data/x.txt"))
        End Sub

        <Fact>
        Public Sub IpBlockMatchesAddressesWildcardsAndRanges()
            Dim block As New IpBlock("10.0.0.1" & vbCrLf & "192.168.*.*" & vbCrLf & "172.16.0.10-172.16.0.20")
            Assert.True(block.IsWildcard)
            Assert.True(block.Fits(Net.IPAddress.Parse("10.0.0.1")))
            Assert.False(block.Fits(Net.IPAddress.Parse("10.0.0.2")))
            Assert.True(block.Fits(Net.IPAddress.Parse("192.168.5.77")))
            Assert.True(block.Fits(Net.IPAddress.Parse("172.16.0.20")))
            Assert.False(block.Fits(Net.IPAddress.Parse("172.16.0.21")))
            Assert.Throws(Of FormatException)(Function() New IpRange("1.1.1.1-2.2.2.2-3.3.3.3"))
            Assert.Throws(Of FormatException)(Function() New IpPart(""))
            ' A closing line break or an empty line adds no member.
            Assert.Equal(2, New IpBlock("10.0.0.1" & vbCrLf & vbCrLf & "10.0.0.2" & vbCrLf).Members.Length)
        End Sub

        <Fact>
        Public Sub UrlIsInternalTakesRelativeLinksAndFolderAddresses()
            Assert.True(New Global.Nova.Utility.Url("http://host/app/de/index.aspx").IsInternal("index.aspx?cmd=neu"))
            Assert.True(New Global.Nova.Utility.Url("http://host/app/de/").IsInternal("http://host/app/en/index.aspx"))
        End Sub

        <Fact>
        Public Sub NameValueCollectionKeepsEntriesAfterAnEmptyPart()
            Assert.Equal("2", New Global.Nova.Utility.NameValueCollection("a=1&&b=2").Get("b"))
        End Sub

        <Fact>
        Public Sub HttpConnectionSkipsAnEmptyUrlAndSendsDigestCredentials()
            Call New Global.Nova.Utility.HttpConnection().CopyTo(New Object)
            Dim digest As New Global.Nova.Utility.HttpConnection With {.Url = "http://127.0.0.1/", .AuthentificationUser = "anna",
                .Authentification = Global.Nova.Utility.HttpConnection.AuthentificationUsageID.Digest}
            Assert.Equal("anna", CType(digest.GetRequest().Credentials, Net.NetworkCredential).UserName)
        End Sub

        <Fact>
        Public Sub QueryBuilderComparesNothingAsAParameterValue()
            Dim abfrage As New Global.Nova.Utility.QueryBuilder
            abfrage.AddParameter("@a", Nothing)
            abfrage.AddParameter("@a", Nothing)
            abfrage.AddParameter("@b", 1)
            Dim fehler = Assert.Throws(Of Global.Nova.Utility.QueryBuilder.ParameterAlreadyExistsException)(Sub() abfrage.AddParameter("@b", Nothing))
            Assert.Contains("[@b]", fehler.Message)
        End Sub

        <Fact>
        Public Sub ProgressStepWithoutStepsReportsZero()
            Assert.Equal(0, New Global.Nova.Progress.ProgressStep().GetProgressInPercentage())
        End Sub

        <Fact>
        Public Sub Din5008LeavesOutMissingAddressPieces()
            Assert.Equal("Muster GmbH, Bonn", New Global.Nova.Utility.Anschrift.DIN5008 With {.Firma1 = "Muster GmbH", .Ort = "Bonn"}.GetAbsenderZeile())
            Dim ausland As New Global.Nova.Utility.Anschrift.DIN5008 With {.Nachname = "Dupont", .Strasse = "Rue Haute", .Hausnummer = "1", .Auslandsanschrift = True, .Land = "Frankreich"}
            Assert.Equal("Dupont" & vbCrLf & "Rue Haute 1" & vbCrLf & "FRANKREICH", ausland.GetAdresse())
        End Sub

        <Fact>
        Public Sub SplitFormatEndsAtAnUnclosedPlaceholderWithFormat()
            ' The doubled brace is escaped, so the placeholder runs to the end of the text.
            Dim parts = Threading.Tasks.Task.Run(Function() Global.Nova.Extensions.StringFormat.Tools.SplitFormat("Wert {a:x}}").ToList())
            Assert.True(parts.Wait(5000))
            Assert.Equal({"Wert ", "a"}, parts.Result.Select(Function(p) If(TryCast(p, Global.Nova.Extensions.StringFormat.LiteralFormat)?.LiteralText, CType(p, Global.Nova.Extensions.StringFormat.FormatExpression).Expression)))
        End Sub

        <Fact>
        Public Sub MimeTypesComeFromTheListWithOptionalDefault()
            Dim list = Global.Nova.Tools.MIMETypeSourceID.NovaToolsList
            Assert.Equal("application/pdf", Global.Nova.Tools.GetMIMEType(".pdf", list, False))
            Assert.Equal("text/plain", Global.Nova.Tools.GetMIMEType("TXT", list, False))
            Assert.Null(Global.Nova.Tools.GetMIMEType("unbekannt", list, False))
            Assert.Equal("application/octet-stream", Global.Nova.Tools.GetMIMEType("unbekannt", list, True))
            Assert.Throws(Of Exception)(Function() Global.Nova.Tools.GetMIMEType("pdf", CType(99, Global.Nova.Tools.MIMETypeSourceID), False))
        End Sub

        <Fact>
        Public Sub MimeDocumentKeepsHeaderAndBodyOfAPlainMessage()
            Dim nachricht As New Global.Nova.Mime.Document
            nachricht.Fill("MIME-Version: 1.0" & vbCrLf & "Subject: Hallo" & vbCrLf & vbCrLf & "Termin: heute")
            Assert.Equal("Hallo", nachricht.Subject)
            Assert.Equal("Termin: heute", CType(nachricht.Bodies.Cast(Of Object).Single(), Global.Nova.Mime.Element).Content)
        End Sub

        <Fact>
        Public Sub MimeContactKeepsTheWholeDisplayName()
            Assert.Equal("Max Muster", New Global.Nova.Mime.Contact("Max Muster<max@example.org>").Alias)
        End Sub

        <Fact>
        Public Sub DomEditorEnvelopesTheRootWithoutACycle()
            Dim root As New Knoten With {.Value = "a"}
            Dim editor As New Global.Nova.DOM.Editor With {.Location = root}
            Dim huelle = editor.Envelope("h")

            Assert.Null(root.Parent)
            Assert.Same(huelle, root.Members(root.Members.Count - 1))
            Assert.Same(huelle, editor.Location.Parent)
            Assert.Equal("a", editor.Location.Value)
        End Sub

        <Fact>
        Public Sub DomQueryComparesNumbersAsNumbers()
            Assert.True(New Global.Nova.DOM.Query With {.Location = New Knoten With {.Value = "100"}}.Fulfilled("AGE>30"))
            Assert.False(New Global.Nova.DOM.Query With {.Location = New Knoten With {.Value = "9"}}.Fulfilled("AGE>30"))
            Assert.True(New Global.Nova.DOM.Query With {.Location = New Knoten With {.Value = "9"}}.Fulfilled("AGE<30"))
        End Sub

        <Serializable>
        Private Class Knoten
            Implements Global.Nova.DOM.IElement
            Public Property Parent As Global.Nova.DOM.IElement Implements Global.Nova.DOM.IElement.Parent
            Public Property Value As String Implements Global.Nova.DOM.IElement.Value
            Public ReadOnly Property Key As String = "KNOTEN" Implements Global.Nova.DOM.IElement.Key
            Public ReadOnly Property Members As New ArrayList Implements Global.Nova.DOM.IElement.Members
            Public ReadOnly Property Attributes(name As String) As String Implements Global.Nova.DOM.IElement.Attributes
                Get
                    Return Value
                End Get
            End Property
            Public Function [New]() As Global.Nova.DOM.IElement Implements Global.Nova.DOM.IElement.New
                Return New Knoten
            End Function
        End Class

    End Class

End Namespace
