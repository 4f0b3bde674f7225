Imports Fensania.Setup

Namespace Setup

    <Collection("Setup")>
    Public Class PathTextBoxTests

        <Fact>
        Public Sub AcceptsAPathAndRejectsABlankOrEmptyOne()
            Using box As New PathTextBox
                Dim original = box.BackColor
                Dim raised As Integer
                AddHandler box.ValidChanged, Sub(s, e) raised += 1

                box.Path = "/tmp/NORROVIO"
                Assert.True(box.Valid)
                Assert.Equal(original, box.BackColor)

                box.Path = "   "
                Assert.False(box.Valid)
                Assert.Equal(box.HighlightColor, box.BackColor)

                box.Path = ""
                Assert.False(box.Valid)
                Assert.Equal(3, raised)
            End Using
        End Sub

        <Fact>
        Public Sub GetShortenedPathCutsToTheLimit()
            Dim longPath = "/opt/Fensania/NORROVIO/Programmdateien/Version4.2/"
            Assert.Equal(50, longPath.Length)
            Assert.Equal(longPath.Substring(0, 16) & " ...", Fensania.Setup.Main.GetShortenedPath(longPath, 20))
            Assert.Equal("/opt/NORROVIO/", Fensania.Setup.Main.GetShortenedPath("/opt/NORROVIO/", 20))
        End Sub

    End Class

End Namespace
