Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EinheitenDropDown
    Inherits NORROVIO.UI.Common.NorrovioControl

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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DropDown = New Telerik.WinControls.UI.RadDropDownList()
        CType(Me.DropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DropDown
        '
        Me.DropDown.DefaultItemsCountInDropDown = 8
        Me.DropDown.DisplayMember = "Einheit"
        Me.DropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DropDown.Location = New System.Drawing.Point(0, 0)
        Me.DropDown.Name = "DropDown"
        Me.DropDown.Size = New System.Drawing.Size(68, 20)
        Me.DropDown.TabIndex = 5
        Me.DropDown.ValueMember = "EinheitenID"
        '
        'EinheitenDropDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DropDown)
        Me.Name = "EinheitenDropDown"
        Me.Size = New System.Drawing.Size(68, 20)
        CType(Me.DropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents DropDown As Telerik.WinControls.UI.RadDropDownList

End Class
End Namespace
