Imports System.IO

Namespace NovaWeb
    Public Class NovaWebTests
        Implements IClassFixture(Of WebDomain)

        Private ReadOnly _web As WebDomain

        Public Sub New(web As WebDomain)
            _web = web
        End Sub

        <Theory>
        <InlineData(False)>
        <InlineData(True)>
        Public Sub LanguageReadsTextByKeyAndLanguageAndFallsBack(caching As Boolean)
            Assert.Equal("Notice", _web.Remote.LanguageText("Notice.Caption", {"en", "de"}, Nothing, caching))
            Assert.Equal("Hinweis", _web.Remote.LanguageText("Notice.Caption", {"de", "en"}, Nothing, caching))
            ' No English text: the next language of the list answers.
            Assert.Equal("Speichern", _web.Remote.LanguageText("Button.Save", {"en", "de"}, Nothing, caching))
            ' Unknown key: the caller's default text, or "#" and the key.
            Assert.Equal("Fallback", _web.Remote.LanguageText("No.Such.Key", {"de"}, "Fallback", caching))
            Assert.Equal("#No.Such.Key", _web.Remote.LanguageText("No.Such.Key", {"de"}, Nothing, caching))
        End Sub

        <Fact>
        Public Sub LanguageInARequestReadsATextChangedInAnUnlistedLanguage()
            Assert.Equal(("Example", "Sample"), _web.Remote.LanguageTextAfterUpdate("Page.Title", "Sample"))
        End Sub

        <Fact>
        Public Sub MembershipProviderValidatesHashedPassword()
            Assert.True(_web.Remote.ValidateUser("demo@example.org", "demo!pass1"))
            Assert.False(_web.Remote.ValidateUser("demo@example.org", "wrong!pass1"))
            Assert.False(_web.Remote.ValidateUser("nobody@example.org", "demo!pass1"))
        End Sub

        <Fact>
        Public Sub MembershipProviderRefusesUserWithoutPassword()
            Dim df As New Global.Nova.Utility.DataFactory("Provider=Mono.Data.Sqlite;Data Source=" & Path.Combine(_web.Root, "App_Data", "NovaWeb.db"))
            df.Connection.Open()
            df.Executer("INSERT INTO Benutzer (Email) VALUES (@Email)", "@Email", "nopass@example.org").NonQuery()
            df.Connection.Close()
            Assert.False(_web.Remote.ValidateUser("nopass@example.org", "demo!pass1"))
        End Sub

        <Fact>
        Public Sub FileHandlerSendsCacheHeadersAnd304OnMatchingETag()
            Dim first = _web.Remote.Request("file", "files/readme.txt", "", Nothing)
            Assert.Equal("200", first(0))
            Assert.False(String.IsNullOrEmpty(first(1)))
            Assert.Contains("public", first(2))
            Assert.Equal("304", _web.Remote.Request("file", "files/readme.txt", "", first(1))(0))
            Assert.Equal("200", _web.Remote.Request("file", "files/readme.txt", "", """other""")(0))
        End Sub

        <Fact>
        Public Sub ImageHandlerScalesImage()
            Using scaled = Drawing.Image.FromFile(_web.Remote.Request("image", "images/photo.png", "scalingName=small", Nothing)(3))
                Assert.Equal(New Drawing.Size(100, 50), scaled.Size)
            End Using
            ' Sizes from the query are taken when web.config lists them ("thumb"), else refused.
            Using scaled = Drawing.Image.FromFile(_web.Remote.Request("image", "images/photo.png", "width=40&height=20", Nothing)(3))
                Assert.Equal(New Drawing.Size(40, 20), scaled.Size)
            End Using
            Assert.Throws(Of Exception)(Function() _web.Remote.Request("image", "images/photo.png", "height=33", Nothing))
        End Sub

        <Fact>
        Public Sub PasswordResetTokenIsCreatedCheckedAndConsumed()
            Dim token = _web.Remote.CreateResetToken("reset@example.org", 10)
            Assert.True(_web.Remote.ResetTokenIsValid(token))
            Assert.Equal((True, "reset@example.org"), _web.Remote.ResetPassword(token, "new!pass2"))
            Assert.True(_web.Remote.ValidateUser("reset@example.org", "new!pass2"))
            ' Used once only; an expired token is no better.
            Assert.False(_web.Remote.ResetTokenIsValid(token))
            Assert.Throws(Of InvalidOperationException)(Function() _web.Remote.ResetPassword(token, "new!pass3"))
            Assert.False(_web.Remote.ResetTokenIsValid(_web.Remote.CreateResetToken("reset@example.org", 0)))
        End Sub

        <Fact>
        Public Sub ProfileWithSaltingTakesOnlyItsEncryptedId()
            Assert.Equal("4711", _web.Remote.ProfileID(True, _web.Remote.SaltedProfileID(4711)))
            Assert.Equal("4711", _web.Remote.ProfileID(False, "4711"))
            Assert.NotEqual("4711", _web.Remote.ProfileID(True, "4711"))
        End Sub

        <Fact>
        Public Sub ExceptionModuleReportsError()
            Dim log = _web.Remote.ReportError("Testfehler 4711", Path.Combine(_web.Root, "eventlog"))
            Assert.Contains("Testfehler 4711", log)
        End Sub

        <Fact>
        Public Sub ExceptionReportListsADataEntryWithoutValue()
            Dim ex As New InvalidOperationException("Testfehler")
            ex.Data("Auftrag") = Nothing
            Assert.Contains("Auftrag: ", Global.Nova.Web.Modules.GlobalExceptionHandler.WebException2String(ex, Nothing))
        End Sub

        <Fact>
        Public Sub HiddenReadOnlyTextboxRendersNothing()
            Dim box As New Global.Nova.Web.Controls.Textbox With {.ReadOnly = True, .Text = "geheim", .Visible = False}
            Using sw As New StringWriter, writer As New Web.UI.HtmlTextWriter(sw)
                box.RenderControl(writer)
                writer.Flush()
                Assert.Equal("", sw.ToString())
            End Using
        End Sub
    End Class
End Namespace
