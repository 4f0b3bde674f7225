Namespace UI.Getriebe.Filter
Partial Class Produktfilter
    Inherits NORROVIO.UI.Common.NorrovioForm

    Protected WithEvents GetriebetypGroupBox As Telerik.WinControls.UI.RadGroupBox
    Protected WithEvents SchutzartGroupBox As Telerik.WinControls.UI.RadGroupBox
    Protected WithEvents AusführungAbtriebswelleGroupBox As Telerik.WinControls.UI.RadGroupBox
    Protected WithEvents VerdrehspielGroupBox As Telerik.WinControls.UI.RadGroupBox
End Class
End Namespace
