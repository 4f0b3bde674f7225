Namespace UI.Last
Partial Class KomplexeLastDefinition
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents cmnuBearbeiten As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZusatzdatenBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuAnfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuAnfSegment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuAnfBewegung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuAnfEinfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuAddMirrored As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEinfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEinfSegment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEinfBewegung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEinfPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuAusschneiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuKopieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLoeschen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuAlleLoeschen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepAuf2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuGruppeAufloesen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLastProfiler As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOeffnen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSpeichern As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBearbeiten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAnfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnfSegment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnfBewegung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnfEinfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddMirrored As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEinfuegen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEinfSegment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEinfBewegung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEinfPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAusschneiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKopieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoeschen As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
