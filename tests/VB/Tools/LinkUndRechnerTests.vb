Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Rechner

Namespace Tools

    ''' <summary>
    ''' The contact link as the program opens it (on Unix through xdg-open, here a script first on
    ''' PATH that notes what it is given), and the mass-inertia calculator's distance field.
    ''' </summary>
    Public Class LinkUndRechnerTests
        Implements IDisposable

        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovio-links-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _pfad As String = System.Environment.GetEnvironmentVariable("PATH")

        Public Sub New()
            Directory.CreateDirectory(_ordner)
            Dim skript = Path.Combine(_ordner, "xdg-open")
            File.WriteAllText(skript, $"#!/bin/sh{vbLf}echo ""$1"" > ""{_ordner}/geoeffnet.tmp"" && mv ""{_ordner}/geoeffnet.tmp"" ""{_ordner}/geoeffnet.txt""{vbLf}")
            Process.Start("chmod", $"+x ""{skript}""").WaitForExit()
            System.Environment.SetEnvironmentVariable("PATH", _ordner & Path.PathSeparator & _pfad)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            System.Environment.SetEnvironmentVariable("PATH", _pfad)
            Directory.Delete(_ordner, True)
        End Sub

        <Fact>
        Public Sub Kontakt_TheEMailAddressOpensAsMailtoLink()
            Starten()
            Using f As New Global.NORROVIO.UI.Kontakt()
                f.Show()
                Dim label = Feld(Of Control)(f, "EMailLabel")
                GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(label, {EventArgs.Empty})
                Dim datei = Path.Combine(_ordner, "geoeffnet.txt")
                Dim bis = Date.Now.AddSeconds(10)
                Do Until File.Exists(datei) OrElse Date.Now > bis
                    Threading.Thread.Sleep(50)
                Loop
                Assert.Equal("mailto:" & label.Text, File.ReadAllText(datei).Trim())
            End Using
        End Sub

        <Fact>
        Public Sub Massentraegheitsrechner_AxisDistanceIsALength_AndKeepsItsValueInAnotherUnit()
            Starten()
            Using f As New MassentraegheitsRechner(True, False)
                f.Show()
                Feld(Of Telerik.WinControls.UI.RadDropDownList)(f, "KoerperFormenDropDown").SelectedValue = Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
                Eingeben(Feld(Of Control)(Feld(Of Control)(f, "KugelControl"), "DurchmesserTechnischerWert"), "100")
                Dim abstand = Feld(Of TechnischerWert)(f, "AchsenAbstandTechnischerWert")
                Eingeben(abstand, "200")
                ' Shown in metres, the distance stays 200 mm (0.2 m).
                Dim einheiten = Feld(Of Telerik.WinControls.UI.RadDropDownList)(abstand, "EinheitenDropDown")
                einheiten.SelectedItem = einheiten.Items.Single(Function(i) i.Text = "m")
                Assert.Equal(0.2, Feld(Of TechnischerWertTextBox)(abstand, "WertTextBox").Wert, 6)
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "KoerperHinzufuegenButton").PerformClick()

                ' A steel sphere of 100 mm: 4.11025 kg; at a 200 mm: J = m · (2/5 · r² + a²) = 4.11025 · 0.041 kgm² = 1685.20 kgcm².
                Assert.Equal(1685.2, f.GesamtSystem.Entity.Traegheit, 1)
            End Using
        End Sub

    End Class

End Namespace
