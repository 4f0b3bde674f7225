Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.Designer(GetType(System.ComponentModel.Design.ComponentDesigner))> _
Partial Class NORROVIOLadekringel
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
        Me.Ladekringel = New Telerik.WinControls.UI.RadWaitingBar()
        Me.DotsRingWaitingBarIndicatorElement2 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        '
        'Ladekringel
        '
        Me.Ladekringel.BackColor = System.Drawing.Color.Transparent
        Me.Ladekringel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ladekringel.Location = New System.Drawing.Point(0, 0)
        Me.Ladekringel.Margin = New System.Windows.Forms.Padding(0)
        Me.Ladekringel.Name = "Ladekringel"
        Me.Ladekringel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Ladekringel.RootElement.FocusBorderColor = System.Drawing.Color.Transparent
        Me.Ladekringel.Size = New System.Drawing.Size(22, 19)
        Me.Ladekringel.StretchIndicatorsHorizontally = True
        Me.Ladekringel.StretchIndicatorsVertically = False
        Me.Ladekringel.TabIndex = 186
        Me.Ladekringel.Text = "RadWaitingBar1"
        Me.Ladekringel.Visible = False
        Me.Ladekringel.WaitingDirection = Telerik.WinControls.ProgressOrientation.Forward
        Me.Ladekringel.WaitingIndicators.Add(Me.DotsRingWaitingBarIndicatorElement2)
        Me.Ladekringel.WaitingIndicatorSize = New System.Drawing.Size(30, 30)
        Me.Ladekringel.WaitingSpeed = 35
        Me.Ladekringel.WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).StretchIndicatorsHorizontally = True
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).StretchIndicatorsVertically = False
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingIndicatorSize = New System.Drawing.Size(30, 30)
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingBarOrientation = System.Windows.Forms.Orientation.Vertical
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingDirection = Telerik.WinControls.ProgressOrientation.Forward
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingSpeed = 35
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingStep = 1
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarContentElement).WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarContentElement).Visibility = Telerik.WinControls.ElementVisibility.Visible
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).ProgressOrientation = Telerik.WinControls.ProgressOrientation.Forward
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).Dash = False
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor4 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))

        '
        'DotsRingWaitingBarIndicatorElement2
        '
        Me.DotsRingWaitingBarIndicatorElement2.BorderColor = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderColor2 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderColor3 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderColor4 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderInnerColor = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderInnerColor2 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderInnerColor3 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderInnerColor4 = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderLeftColor = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderRightColor = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.BorderTopColor = System.Drawing.Color.Transparent
        Me.DotsRingWaitingBarIndicatorElement2.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement2.DotRadius = 2
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.Image = Nothing
        Me.DotsRingWaitingBarIndicatorElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.DotsRingWaitingBarIndicatorElement2.ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DotsRingWaitingBarIndicatorElement2.InnerRadius = 8
        Me.DotsRingWaitingBarIndicatorElement2.LastDotRadius = 2
        Me.DotsRingWaitingBarIndicatorElement2.Name = "DotsRingWaitingBarIndicatorElement2"
        Me.DotsRingWaitingBarIndicatorElement2.Radius = 5
        Me.DotsRingWaitingBarIndicatorElement2.RightToLeft = False
        Me.DotsRingWaitingBarIndicatorElement2.RotationDirection = Telerik.WinControls.UI.RotationDirection.Counterclockwise
        Me.DotsRingWaitingBarIndicatorElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.DotsRingWaitingBarIndicatorElement2.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement2.UseCompatibleTextRendering = False

        '
        'NORROVIOLadekringel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Ladekringel)
        Me.DoubleBuffered = True
        Me.Name = "NORROVIOLadekringel"
        Me.Size = New System.Drawing.Size(22, 19)
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Ladekringel As Telerik.WinControls.UI.RadWaitingBar
    Friend WithEvents DotsRingWaitingBarIndicatorElement2 As Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement


End Class
End Namespace
