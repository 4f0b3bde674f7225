' Declares the constants, state fields and WithEvents controls of a licensing form built on
' NorrovioForm, including a BackgroundWorker, a Timer and a nullable license status. Dispose
' releases the designer component container before handing disposal to the base form.
Imports System.ComponentModel
Imports System.Net
Imports NORROVIO.Calc.Extensions
Imports System.Threading
Imports NORROVIO.UI.Common
Imports NORROVIO.Lib
Imports NORROVIO.Lib.KeyGeneration
Imports Telerik.WinControls

Namespace UI.Lizenzierung
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Lizenzierung
    Inherits NorrovioForm

    Private Const AKTIVIERUNG_STATUS_CODEABGELAUFEN As String = "Aktivierung_Status_CodeAbgelaufen"
    Private Const AKTIVIERUNG_NEUAKTIVIEREN As String = "Aktivierung_NeuAktivieren"

    Private Const BranchenDropDownListElementDropDownWidthWidth As Integer = 400
    Private Const BranchenStandardValue As Integer = 0

    ''' <summary>
    ''' ReadOnly, so these flags can only be set in a constructor or initializer and stay fixed for
    ''' the form's lifetime.
    ''' </summary>
    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _licensed As Boolean
    Private _proxyCredentials As NetworkCredential
    Private _statusSprachcode As String
    Private _erneutButtonSprachcode As String
    Private _registrierenButtonSprachcode As String
    Private _extraControl As ExtraControl
    Private _verbindungsfehler As Exception

    Private _changeIntern As Boolean
    ''' <summary>
    ''' Nullable, so it can hold no value at all, which is distinct from every LicenseState member.
    ''' </summary>
    Private _status As LicenseState?
    Private _statusButtonAction As StatusButtonAction

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base Dispose runs even if disposing the components throws.
        Try
            ' Managed components are released only on an explicit Dispose call, and the Nothing
            ' check covers a form that created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents RegistrierungsWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents ExtraRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents ExtraLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NorrovioTheme As NORROVIO.UI.Common.NorrovioTheme
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents StatusPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents DetailsLabel As LinkLabel
    Friend WithEvents StatusLabel As Telerik.WinControls.UI.RadLabel

End Class
End Namespace
