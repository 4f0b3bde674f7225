' Keeps a logger and a width-4 pen shared by all instances, and frees the designer components on
' dispose.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports NORROVIO.Lib
Imports Nova.Expressions.Evaluator
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace UI.Controls

    Partial Public Class Regelstrecke
        Inherits NORROVIO.UI.Common.NorrovioControl
        Implements IReagiereAufMeldungenControl, IRegelstrecke

        Private Shared ReadOnly Logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

        ''' <summary>
        ''' Being Shared, this one pen serves every instance; Dispose below leaves it alone.
        ''' </summary>
        Private Shared ReadOnly LiniePen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(178, 208, 214), 4.0F)

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(disposing As Boolean)
            Try
                ' Components are freed only on an explicit Dispose, not from the finalizer.
                If disposing AndAlso (components IsNot Nothing) Then
                    components.Dispose()
                End If
            Finally
                ' The base cleanup sits in Finally, so it still runs if disposing the components
                ' throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
