Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class ContextTests

        <Fact>
        Public Sub CommandLineSurvivesToStringAndFromString()
            Dim line = "APP='/tmp/My App/app.exe' HOMEDIRECTORY='/tmp/upd' ADDRESS='http://127.0.0.1:9/update.aspx?app=demo&guid=g1' " &
                       "CREDENTIALS='dom|user|pw' PROXY='proxy.local|8080' RESTART='1' COMPLETE='0' TIMEOUT='45' LCID='1031' " &
                       "ZIPPASSWORD='p=w' VER='2.3.4.5' BI='bi1' TOKEN='t1'"
            Dim first = Context.FromString(line)
            Dim back = Context.FromString(first.ToString())

            For Each c In {first, back}
                Assert.Equal("/tmp/My App/app.exe", c.ApplicationPath())
                Assert.Equal("/tmp/upd/", c.UpdateDirectory)
                Assert.Equal("http://127.0.0.1:9/update.aspx?app=demo&guid=g1", c.Url)
                Assert.Equal("dom|user|pw", $"{c.Credentials.Domain}|{c.Credentials.UserName}|{c.Credentials.Password}")
                Assert.Equal("proxy.local:8080", c.Proxy.Address.Authority)
                Assert.True(c.Restart)
                Assert.False(c.Complete)
                Assert.Equal(45, c.Timeout)
                Assert.Equal(1031, c.LCID)
                Assert.Equal("p=w", c.ZipPassword)
                Assert.Equal("2.3.4.5", c.Ver)
                Assert.Equal("bi1", c.BI)
            Next
            Assert.Equal("t1", first.Token)
            Assert.Equal(first.UrlStringKomplett, "http://127.0.0.1:9/update.aspx?app=demo&guid=g1&BI=bi1&Token=t1")
        End Sub

        <Fact>
        Public Sub CheckParametersNamesWhatIsMissing()
            Dim missing = Context.FromString("LCID='1033'").CheckParameters()
            ' The update folder defaults to the updater's own folder, which exists.
            Assert.Equal({"APP", "ADDRESS"}, missing.Select(Function(p) p.ParameterKey).ToArray())
            Assert.All(missing, Sub(p) Assert.Equal(InvalidParameter.InvalidParameterReason.ParameterExists, p.Reason))

            Dim noFolder = Context.FromString("APP='/nonexistent/006/app.exe' ADDRESS='http://127.0.0.1:9/u.aspx?app=x'").CheckParameters()
            Assert.Contains(noFolder, Function(p) p.ParameterKey = "APP" AndAlso p.Reason = InvalidParameter.InvalidParameterReason.DirExists)
            Assert.Contains("Directory does not exist.", noFolder.GetResult())

            Dim noUpdateFolder = Context.FromString($"APP='{IO.Path.Combine(IO.Path.GetTempPath(), "app.exe")}' HOMEDIRECTORY='/nonexistent/006/upd' ADDRESS='http://127.0.0.1:9/u.aspx?app=x'").CheckParameters()
            Assert.Contains(noUpdateFolder, Function(p) p.ParameterKey = "HOMEDIRECTORY" AndAlso p.Reason = InvalidParameter.InvalidParameterReason.DirExists)
        End Sub

    End Class

End Namespace
