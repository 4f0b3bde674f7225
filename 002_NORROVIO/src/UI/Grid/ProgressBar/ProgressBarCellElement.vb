' Shows a grid data cell as a Telerik progress bar. The cell creates one RadProgressBarElement
' child. Each time the grid supplies a value, the cell casts it to Auslastung, derives bar values
' and colors through ProgressBarControlProperties, and copies them onto that element before the
' base handling runs. IsCompatible limits reuse of the element to ProgressBarColumn cells in data
' rows, and theming falls back to the standard data cell style.
#Region "Option"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports"

Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib.Extensions.ProgressBarExtensions
Imports Telerik.WinControls.UI

#End Region


Namespace UI.Grid.ProgressBar

    Public Class ProgressBarCellElement
        Inherits GridDataCellElement

#Region "Fields"

        ''' <summary>
        ''' Created in CreateChildElements. SetContentCore relies on it already existing.
        ''' </summary>
        Private _progressbarElement As RadProgressBarElement

#End Region

#Region "Constructor"

        Public Sub New(ByVal column As Telerik.WinControls.UI.GridViewColumn, ByVal row As Telerik.WinControls.UI.GridRowElement)
            MyBase.New(column, row)
        End Sub

#End Region

#Region "Methods"

        Protected Overrides Sub CreateChildElements()
            MyBase.CreateChildElements()
            ' The element is created only once per cell element. Later values only change its
            ' properties, so it is kept when the grid reuses the cell.
            _progressbarElement = New RadProgressBarElement
            Me.Children.Add(_progressbarElement)
        End Sub

        Protected Overrides Sub SetContentCore(ByVal value As Object)

            ' The cell value must be an Auslastung, because DirectCast throws for any other type.
            Dim ausl As Auslastung = DirectCast(value, Auslastung)

            Dim pbp As ProgressBarControlProperties = New ProgressBarControlProperties(ausl.AuslastungProzent, ausl.Wert, ausl.AuslastungsbalkenTyp)

            _progressbarElement.Value1 = pbp.BarPercentageValue

            ' The text shows the formatted Wert, while the tooltip shows
            ' BarPercentageValueEffective, which is not necessarily the same as the bar's Value1.
            _progressbarElement.Text = DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(ausl.Wert)
            _progressbarElement.ToolTipText = String.Format("{0}: {1}%", Main.gApp.Language.Text("Regelstrecke_Auslastung"),
                    DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(pbp.BarPercentageValueEffective))
            SetBarBackColor(_progressbarElement, pbp.BarBackColor)

            _progressbarElement.TextElement.ForeColor = pbp.ForeColor

            MyBase.SetContentCore(value)
        End Sub

#End Region

#Region "Overrides"

        ''' <summary>
        ''' The grid reuses this element only for ProgressBarColumn cells in data rows, so other
        ''' columns or row kinds never receive an Auslastung cast.
        ''' </summary>
        Public Overrides Function IsCompatible(ByVal data As Telerik.WinControls.UI.GridViewColumn, ByVal context As Object) As Boolean
            Return TypeOf data Is ProgressBarColumn AndAlso TypeOf context Is Telerik.WinControls.UI.GridDataRowElement
        End Function

        ''' <summary>
        ''' Returning the base type makes the theme style this cell like an ordinary data cell.
        ''' </summary>
        Protected Overrides ReadOnly Property ThemeEffectiveType() As System.Type
            Get
                Return GetType(GridDataCellElement)
            End Get
        End Property

#End Region

    End Class

End Namespace
