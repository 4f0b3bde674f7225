' A labelled drop-down control that wraps a multi-column combo box (WertDropDown) and a label
' (BezeichnungLabel), and exposes their caption, text, colour, enabled state, data source and
' selection as its own properties. Code-driven selection and data-source changes each run inside a
' ChangeManager scope opened with Using, so the scope closes even if the assignment throws, and
' IsChanging reports that manager's ChangeIntern state. Selection changes in the combo box are
' passed on as this control's SelectedValueChanged event once a value is present.
Option Infer On

Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Entity
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Helpers
Imports Nova.UI


Namespace UI.Controls
''' <summary>
''' Makes the designer create a SelectedValueChanged handler when the control is double-clicked.
''' </summary>
<System.ComponentModel.DefaultEvent("SelectedValueChanged")>
Public Class GetriebeEigenschaft


    Private _GetriebeFeld As NORROVIO.Lib.Filter.Auswahl.GetriebeFeld
    ''' <summary>
    ''' Shared by the selection and data-source setters; IsChanging reads the same instance, so it
    ''' reflects scopes opened by any of them.
    ''' </summary>
    Private ReadOnly _changeManager As New ChangeManager

    Public Event SelectedValueChanged As EventHandler

#Region "Eigenschaften"
    ''' <summary>
    ''' Only the drop-down is switched; the label keeps its own state.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return WertDropDown.Enabled
        End Get
        Set(value As Boolean)
            WertDropDown.Enabled = value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always),
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible),
     System.ComponentModel.Browsable(True)>
    Public Overrides Property Text As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(value As String)
            BezeichnungLabel.Text = value
            ' Keeps the screen-tip fallback text in step with the caption, so the tip shows the
            ' same wording as the label.
            ScreenTipExtender.SetScreenTipFallbackText(BezeichnungLabel, value)
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     System.ComponentModel.Browsable(False)>
    Public Property DropDownText As [String]
        Get
            Return WertDropDown.[Text]
        End Get

        Set(value As [String])
            WertDropDown.[Text] = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     System.ComponentModel.Browsable(False)>
    Public Property DropDownForeColor As System.Drawing.Color
        Get
            Return WertDropDown.ForeColor
        End Get
        Set(value As System.Drawing.Color)
            WertDropDown.ForeColor = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     System.ComponentModel.Browsable(False)>
    Public Property SelectedValue As String
        Get
            ' DirectCast needs the bound value to be a String or Nothing; a value of any other
            ' type throws InvalidCastException.
            Return DirectCast(WertDropDown.SelectedValue, String)
        End Get
        Set(value As String)
            Using _changeManager.BeginInternalChange()
                WertDropDown.SelectedValue = value
            End Using
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     System.ComponentModel.Browsable(False)>
    Public Property SelectedIndex As Integer
        Get
            Return WertDropDown.SelectedIndex
        End Get
        Set(value As Integer)
            Using _changeManager.BeginInternalChange()
                WertDropDown.SelectedIndex = value
            End Using
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     System.ComponentModel.Browsable(False)>
    Public Property DataSource As IList(Of WertMitBezeichnung)
        Get
            ' CType throws if the combo box was bound to something other than an IList(Of
            ' WertMitBezeichnung).
            Return CType(WertDropDown.DataSource, IList(Of WertMitBezeichnung))
        End Get
        Set(value As IList(Of WertMitBezeichnung))
            Try
                ' The current selection is saved before rebinding and reapplied afterwards, so a
                ' selected value "A" stays selected if the new list still contains "A". A
                ' NullReferenceException raised here is caught and ignored, and the setter returns
                ' without notice.
                Dim selValue = WertDropDown.SelectedValue
                Using _changeManager.BeginInternalChange()
                    WertDropDown.DataSource = value
                    WertDropDown.SelectedValue = selValue
                End Using
            Catch ex As NullReferenceException
            End Try
        End Set
    End Property

    Public Property GetriebeFeld As GetriebeFeld
        Get
            Return _GetriebeFeld
        End Get
        Set(value As GetriebeFeld)
            _GetriebeFeld = value
        End Set
    End Property


    Public ReadOnly Property IsChanging As Boolean
        Get
            ' True while a scope from BeginInternalChange is open, so a SelectedValueChanged
            ' subscriber can check it to tell code-driven changes from user input.
            Return _changeManager.ChangeIntern
        End Get
    End Property

#End Region

#Region "Ereignishandler"
    Private Sub WertDropDown_CellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles WertDropDown.EditorControl.CellFormatting
        ' Hands the formatting of each drop-down grid cell to SetCellFormatting.
        e.SetCellFormatting()
    End Sub

    Private Sub WertDropDown_DataBindingComplete(sender As Object, e As System.EventArgs) Handles WertDropDown.DataBindingComplete
        ' After every bind, columns are sized to their content and the popup widens to fit them,
        ' so longer entries in new data are not cut off.
        WertDropDown.EditorControl.BestFitColumns()
        WertDropDown.MultiColumnComboBoxElement.AutoSizeDropDownToBestFit = True
    End Sub
    Private Sub WertDropDown_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles WertDropDown.SelectedValueChanged
        'Wurde bereits ein Wert eingegeben?
        If SelectedValue Is Nothing Then Exit Sub
        RaiseEvent SelectedValueChanged(Me, e)
    End Sub
#End Region

End Class
End Namespace
