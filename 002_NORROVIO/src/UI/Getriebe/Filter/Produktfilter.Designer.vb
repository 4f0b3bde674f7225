Namespace UI.Getriebe.Filter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Produktfilter
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GetriebetypLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TelerikMetroTheme As Telerik.WinControls.Themes.TelerikMetroTheme
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents KoaxialgetriebePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents WinkelgetriebePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents KoaxialgetriebeCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents WinkelgetriebeCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SchutzartLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents IP54CheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents IP65CheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents IP69KCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents IP54PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents IP65PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents IP69KPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AusführungAbtriebswelleLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel8 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GlatteAbtriebswellePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents AbtriebswellePassfederPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents VerzahnteAbtriebswellePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents FlanschwellePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents HohlwellePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents FlanschHohlwelleMitPassstiftborhungPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents GlatteAbtriebswelleCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents AbtriebswellePassfederCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents VerzahnteAbtriebswelleCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents FlanschwelleCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents HohlwelleCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents FlanschHohlwelleMitPassstiftbohrungCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents TableLayoutPanel11 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents VerdrehspielLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents OpenPositionsrechnerRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel13 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents VerdrehspielTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents VerdrehspielMinLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VerdrehspielMaxLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel14 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ÜbersetzungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ÜbersetzungTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents ÜbersetzungMinLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ÜbersetzungMaxLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel17 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel18 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GetriebeserieLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GetriebeserieGetriebeCheckBoxenPanel As System.Windows.Forms.Panel
    Friend WithEvents GetriebeserieTableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ZutreffendeGetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AnzahlGetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents KeineGetriebeButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents LadenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SpeichernRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AllesAuswählenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DoubleBufferedTableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ProdukteRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AlleProdukteRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents AktuelleProdukteRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents AbgekuendigteProdukteRadioButton As Telerik.WinControls.UI.RadRadioButton

    Private ReadOnly _trackBarFarbeVerfügbar As Color
    Private ReadOnly _trackBarFarbeNichtVerfügar As Color
    Private ReadOnly _filterAktivFarbe As Color
    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _startFilterArgs As NORROVIO.[Lib].Filter.Getriebefilter.GetriebeProduktfilterArgs

    Private _getriebeserienCheckBoxen As List(Of NORROVIO.UI.Controls.GetriebeserieImageCheckBox)
    Private _changeIntern As Boolean
    Private _defaults As NORROVIO.[Lib].Filter.Getriebefilter.GetriebeProduktfilterArgs
    Private _favoritGetriebeChanged As Boolean

    Private _FilterManager As NORROVIO.[Lib].Filter.Getriebefilter.GetriebefilterManager
End Class
End Namespace
