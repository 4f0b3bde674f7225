' Field-search extender that takes all behavior from FieldSearchExtenderBase and reports only
' RadTextBox and the standard TextBox as allowed control types. Its constructors and Dispose pass
' straight to the base.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Nova.UI.FieldSearch
Imports Telerik.WinControls.UI

Namespace FieldSearch
Public Class TelerikFieldSearchExtender
    Inherits FieldSearchExtenderBase

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(Container As IContainer)
        MyBase.New(Container)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Protected Overrides Function GetAllowedControlTypes() As IEnumerable(Of Type)
        Return {GetType(RadTextBox), GetType(TextBox)}
    End Function

End Class
End Namespace
