Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastProfSettings
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdColor1 = New System.Windows.Forms.Button()
        Me.ColDialog = New System.Windows.Forms.ColorDialog()
        Me.chkAktiv1 = New System.Windows.Forms.CheckBox()
        Me.cboProfil1 = New System.Windows.Forms.ComboBox()
        Me.cboDiagramm1 = New System.Windows.Forms.ComboBox()
        Me.cboLineWidth1 = New System.Windows.Forms.ComboBox()
        Me.cboLineWidth2 = New System.Windows.Forms.ComboBox()
        Me.cboDiagramm2 = New System.Windows.Forms.ComboBox()
        Me.cboProfil2 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv2 = New System.Windows.Forms.CheckBox()
        Me.cmdColor2 = New System.Windows.Forms.Button()
        Me.cboLineWidth3 = New System.Windows.Forms.ComboBox()
        Me.cboDiagramm3 = New System.Windows.Forms.ComboBox()
        Me.cboProfil3 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv3 = New System.Windows.Forms.CheckBox()
        Me.cmdColor3 = New System.Windows.Forms.Button()
        Me.cboLineWidth4 = New System.Windows.Forms.ComboBox()
        Me.cboDiagramm4 = New System.Windows.Forms.ComboBox()
        Me.cboProfil4 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv4 = New System.Windows.Forms.CheckBox()
        Me.cmdColor4 = New System.Windows.Forms.Button()
        Me.lblProfil = New Telerik.WinControls.UI.RadLabel()
        Me.lblFarbe = New Telerik.WinControls.UI.RadLabel()
        Me.lblStaerke = New Telerik.WinControls.UI.RadLabel()
        Me.lblP1 = New Telerik.WinControls.UI.RadLabel()
        Me.lblP2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblP3 = New Telerik.WinControls.UI.RadLabel()
        Me.lblP4 = New Telerik.WinControls.UI.RadLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboFKLineWidth = New System.Windows.Forms.ComboBox()
        Me.cmdFKColor = New System.Windows.Forms.Button()
        Me.lblFK = New Telerik.WinControls.UI.RadLabel()
        Me.grbProfile = New System.Windows.Forms.GroupBox()
        Me.OKButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.GroupBox1.SuspendLayout()
        Me.grbProfile.SuspendLayout()
        CType(Me.OKButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdColor1
        '
        Me.cmdColor1.BackColor = System.Drawing.Color.Red
        Me.cmdColor1.Location = New System.Drawing.Point(218, 32)
        Me.cmdColor1.Name = "cmdColor1"
        Me.cmdColor1.Size = New System.Drawing.Size(42, 21)
        Me.cmdColor1.TabIndex = 7
        Me.cmdColor1.UseVisualStyleBackColor = False
        '
        'chkAktiv1
        '
        Me.chkAktiv1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv1.Location = New System.Drawing.Point(18, 32)
        Me.chkAktiv1.Name = "chkAktiv1"
        Me.chkAktiv1.Size = New System.Drawing.Size(37, 17)
        Me.chkAktiv1.TabIndex = 8
        Me.chkAktiv1.Text = "1."
        Me.chkAktiv1.UseVisualStyleBackColor = True
        '
        'cboProfil1
        '
        Me.cboProfil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil1.FormattingEnabled = True
        Me.cboProfil1.Location = New System.Drawing.Point(499, 75)
        Me.cboProfil1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cboProfil1.Name = "cboProfil1"
        Me.cboProfil1.Size = New System.Drawing.Size(153, 21)
        Me.cboProfil1.TabIndex = 37
        '
        'cboDiagramm1
        '
        Me.cboDiagramm1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiagramm1.FormattingEnabled = True
        Me.cboDiagramm1.Location = New System.Drawing.Point(667, 75)
        Me.cboDiagramm1.Name = "cboDiagramm1"
        Me.cboDiagramm1.Size = New System.Drawing.Size(61, 21)
        Me.cboDiagramm1.TabIndex = 38
        '
        'cboLineWidth1
        '
        Me.cboLineWidth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth1.FormattingEnabled = True
        Me.cboLineWidth1.Location = New System.Drawing.Point(277, 32)
        Me.cboLineWidth1.Name = "cboLineWidth1"
        Me.cboLineWidth1.Size = New System.Drawing.Size(61, 21)
        Me.cboLineWidth1.TabIndex = 39
        '
        'cboLineWidth2
        '
        Me.cboLineWidth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth2.FormattingEnabled = True
        Me.cboLineWidth2.Location = New System.Drawing.Point(277, 72)
        Me.cboLineWidth2.Name = "cboLineWidth2"
        Me.cboLineWidth2.Size = New System.Drawing.Size(61, 21)
        Me.cboLineWidth2.TabIndex = 44
        '
        'cboDiagramm2
        '
        Me.cboDiagramm2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiagramm2.FormattingEnabled = True
        Me.cboDiagramm2.Location = New System.Drawing.Point(667, 115)
        Me.cboDiagramm2.Name = "cboDiagramm2"
        Me.cboDiagramm2.Size = New System.Drawing.Size(61, 21)
        Me.cboDiagramm2.TabIndex = 43
        '
        'cboProfil2
        '
        Me.cboProfil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil2.FormattingEnabled = True
        Me.cboProfil2.Location = New System.Drawing.Point(499, 115)
        Me.cboProfil2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cboProfil2.Name = "cboProfil2"
        Me.cboProfil2.Size = New System.Drawing.Size(153, 21)
        Me.cboProfil2.TabIndex = 42
        '
        'chkAktiv2
        '
        Me.chkAktiv2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv2.Location = New System.Drawing.Point(18, 72)
        Me.chkAktiv2.Name = "chkAktiv2"
        Me.chkAktiv2.Size = New System.Drawing.Size(37, 17)
        Me.chkAktiv2.TabIndex = 41
        Me.chkAktiv2.Text = "2."
        Me.chkAktiv2.UseVisualStyleBackColor = True
        '
        'cmdColor2
        '
        Me.cmdColor2.BackColor = System.Drawing.Color.Blue
        Me.cmdColor2.Location = New System.Drawing.Point(218, 72)
        Me.cmdColor2.Name = "cmdColor2"
        Me.cmdColor2.Size = New System.Drawing.Size(42, 21)
        Me.cmdColor2.TabIndex = 40
        Me.cmdColor2.UseVisualStyleBackColor = False
        '
        'cboLineWidth3
        '
        Me.cboLineWidth3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth3.FormattingEnabled = True
        Me.cboLineWidth3.Location = New System.Drawing.Point(277, 112)
        Me.cboLineWidth3.Name = "cboLineWidth3"
        Me.cboLineWidth3.Size = New System.Drawing.Size(61, 21)
        Me.cboLineWidth3.TabIndex = 49
        '
        'cboDiagramm3
        '
        Me.cboDiagramm3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiagramm3.FormattingEnabled = True
        Me.cboDiagramm3.Location = New System.Drawing.Point(667, 155)
        Me.cboDiagramm3.Name = "cboDiagramm3"
        Me.cboDiagramm3.Size = New System.Drawing.Size(61, 21)
        Me.cboDiagramm3.TabIndex = 48
        '
        'cboProfil3
        '
        Me.cboProfil3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil3.FormattingEnabled = True
        Me.cboProfil3.Location = New System.Drawing.Point(499, 155)
        Me.cboProfil3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cboProfil3.Name = "cboProfil3"
        Me.cboProfil3.Size = New System.Drawing.Size(153, 21)
        Me.cboProfil3.TabIndex = 47
        '
        'chkAktiv3
        '
        Me.chkAktiv3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv3.Location = New System.Drawing.Point(18, 112)
        Me.chkAktiv3.Name = "chkAktiv3"
        Me.chkAktiv3.Size = New System.Drawing.Size(37, 17)
        Me.chkAktiv3.TabIndex = 46
        Me.chkAktiv3.Text = "3."
        Me.chkAktiv3.UseVisualStyleBackColor = True
        '
        'cmdColor3
        '
        Me.cmdColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor3.Location = New System.Drawing.Point(218, 112)
        Me.cmdColor3.Name = "cmdColor3"
        Me.cmdColor3.Size = New System.Drawing.Size(42, 21)
        Me.cmdColor3.TabIndex = 45
        Me.cmdColor3.UseVisualStyleBackColor = False
        '
        'cboLineWidth4
        '
        Me.cboLineWidth4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth4.FormattingEnabled = True
        Me.cboLineWidth4.Location = New System.Drawing.Point(277, 152)
        Me.cboLineWidth4.Name = "cboLineWidth4"
        Me.cboLineWidth4.Size = New System.Drawing.Size(61, 21)
        Me.cboLineWidth4.TabIndex = 54
        '
        'cboDiagramm4
        '
        Me.cboDiagramm4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiagramm4.FormattingEnabled = True
        Me.cboDiagramm4.Location = New System.Drawing.Point(667, 195)
        Me.cboDiagramm4.Name = "cboDiagramm4"
        Me.cboDiagramm4.Size = New System.Drawing.Size(61, 21)
        Me.cboDiagramm4.TabIndex = 53
        '
        'cboProfil4
        '
        Me.cboProfil4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil4.FormattingEnabled = True
        Me.cboProfil4.Location = New System.Drawing.Point(499, 195)
        Me.cboProfil4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cboProfil4.Name = "cboProfil4"
        Me.cboProfil4.Size = New System.Drawing.Size(153, 21)
        Me.cboProfil4.TabIndex = 52
        '
        'chkAktiv4
        '
        Me.chkAktiv4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv4.Location = New System.Drawing.Point(18, 152)
        Me.chkAktiv4.Name = "chkAktiv4"
        Me.chkAktiv4.Size = New System.Drawing.Size(37, 17)
        Me.chkAktiv4.TabIndex = 51
        Me.chkAktiv4.Text = "4."
        Me.chkAktiv4.UseVisualStyleBackColor = True
        '
        'cmdColor4
        '
        Me.cmdColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor4.Location = New System.Drawing.Point(218, 152)
        Me.cmdColor4.Name = "cmdColor4"
        Me.cmdColor4.Size = New System.Drawing.Size(42, 21)
        Me.cmdColor4.TabIndex = 50
        Me.cmdColor4.UseVisualStyleBackColor = False
        '
        'lblProfil
        '
        Me.lblProfil.AutoSize = True
        Me.lblProfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfil.Location = New System.Drawing.Point(61, 12)
        Me.lblProfil.Name = "lblProfil"
        Me.lblProfil.Size = New System.Drawing.Size(36, 13)
        Me.lblProfil.TabIndex = 59
        Me.lblProfil.Text = "Profil"
        '
        'lblFarbe
        '
        Me.lblFarbe.AutoSize = True
        Me.lblFarbe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFarbe.Location = New System.Drawing.Point(215, 14)
        Me.lblFarbe.Name = "lblFarbe"
        Me.lblFarbe.Size = New System.Drawing.Size(39, 13)
        Me.lblFarbe.TabIndex = 61
        Me.lblFarbe.Text = "Farbe"
        '
        'lblStaerke
        '
        Me.lblStaerke.AutoSize = True
        Me.lblStaerke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaerke.Location = New System.Drawing.Point(274, 14)
        Me.lblStaerke.Name = "lblStaerke"
        Me.lblStaerke.Size = New System.Drawing.Size(44, 13)
        Me.lblStaerke.TabIndex = 62
        Me.lblStaerke.Text = "Stärke"
        '
        'lblP1
        '
        Me.lblP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP1.Location = New System.Drawing.Point(61, 34)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(151, 13)
        Me.lblP1.TabIndex = 63
        Me.lblP1.Text = "Last -> Weg"
        '
        'lblP2
        '
        Me.lblP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP2.Location = New System.Drawing.Point(61, 73)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(151, 13)
        Me.lblP2.TabIndex = 64
        Me.lblP2.Text = "Last -> Geschwindigkeit"
        '
        'lblP3
        '
        Me.lblP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP3.Location = New System.Drawing.Point(61, 114)
        Me.lblP3.Name = "lblP3"
        Me.lblP3.Size = New System.Drawing.Size(151, 13)
        Me.lblP3.TabIndex = 65
        Me.lblP3.Text = "Last -> Beschleunigung"
        '
        'lblP4
        '
        Me.lblP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP4.Location = New System.Drawing.Point(61, 154)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(151, 13)
        Me.lblP4.TabIndex = 66
        Me.lblP4.Text = "Last -> Ruck"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboFKLineWidth)
        Me.GroupBox1.Controls.Add(Me.cmdFKColor)
        Me.GroupBox1.Controls.Add(Me.lblFK)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 52)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        '
        'cboFKLineWidth
        '
        Me.cboFKLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFKLineWidth.FormattingEnabled = True
        Me.cboFKLineWidth.Location = New System.Drawing.Point(277, 17)
        Me.cboFKLineWidth.Name = "cboFKLineWidth"
        Me.cboFKLineWidth.Size = New System.Drawing.Size(61, 21)
        Me.cboFKLineWidth.TabIndex = 69
        '
        'cmdFKColor
        '
        Me.cmdFKColor.BackColor = System.Drawing.Color.Yellow
        Me.cmdFKColor.Location = New System.Drawing.Point(218, 17)
        Me.cmdFKColor.Name = "cmdFKColor"
        Me.cmdFKColor.Size = New System.Drawing.Size(42, 21)
        Me.cmdFKColor.TabIndex = 68
        Me.cmdFKColor.UseVisualStyleBackColor = False
        '
        'lblFK
        '
        Me.lblFK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFK.Location = New System.Drawing.Point(61, 20)
        Me.lblFK.Name = "lblFK"
        Me.lblFK.Size = New System.Drawing.Size(131, 13)
        Me.lblFK.TabIndex = 67
        Me.lblFK.Text = "Fadenkreuz"
        '
        'grbProfile
        '
        Me.grbProfile.Controls.Add(Me.lblP4)
        Me.grbProfile.Controls.Add(Me.lblP3)
        Me.grbProfile.Controls.Add(Me.lblP2)
        Me.grbProfile.Controls.Add(Me.lblP1)
        Me.grbProfile.Controls.Add(Me.lblStaerke)
        Me.grbProfile.Controls.Add(Me.lblFarbe)
        Me.grbProfile.Controls.Add(Me.lblProfil)
        Me.grbProfile.Controls.Add(Me.cboLineWidth4)
        Me.grbProfile.Controls.Add(Me.chkAktiv4)
        Me.grbProfile.Controls.Add(Me.cmdColor4)
        Me.grbProfile.Controls.Add(Me.cboLineWidth3)
        Me.grbProfile.Controls.Add(Me.chkAktiv3)
        Me.grbProfile.Controls.Add(Me.cmdColor3)
        Me.grbProfile.Controls.Add(Me.cboLineWidth2)
        Me.grbProfile.Controls.Add(Me.chkAktiv2)
        Me.grbProfile.Controls.Add(Me.cmdColor2)
        Me.grbProfile.Controls.Add(Me.cboLineWidth1)
        Me.grbProfile.Controls.Add(Me.chkAktiv1)
        Me.grbProfile.Controls.Add(Me.cmdColor1)
        Me.grbProfile.Location = New System.Drawing.Point(14, 12)
        Me.grbProfile.Name = "grbProfile"
        Me.grbProfile.Size = New System.Drawing.Size(356, 190)
        Me.grbProfile.TabIndex = 68
        Me.grbProfile.TabStop = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(179, 275)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 30)
        Me.OKButton.TabIndex = 70
        Me.OKButton.Text = "OK"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(280, 275)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(90, 30)
        Me.AbbrechenButton.TabIndex = 69
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'LastProfSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(383, 317)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.grbProfile)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboDiagramm4)
        Me.Controls.Add(Me.cboProfil4)
        Me.Controls.Add(Me.cboDiagramm3)
        Me.Controls.Add(Me.cboProfil3)
        Me.Controls.Add(Me.cboDiagramm2)
        Me.Controls.Add(Me.cboProfil2)
        Me.Controls.Add(Me.cboDiagramm1)
        Me.Controls.Add(Me.cboProfil1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LastProfSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diagrammoptionen"
        Me.GroupBox1.ResumeLayout(False)
        Me.grbProfile.ResumeLayout(False)
        Me.grbProfile.PerformLayout()
        CType(Me.OKButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdColor1 As Button
    Friend WithEvents ColDialog As ColorDialog
    Friend WithEvents chkAktiv1 As CheckBox
    Friend WithEvents cboProfil1 As ComboBox
    Friend WithEvents cboDiagramm1 As ComboBox
    Friend WithEvents cboLineWidth1 As ComboBox
    Friend WithEvents cboLineWidth2 As ComboBox
    Friend WithEvents cboDiagramm2 As ComboBox
    Friend WithEvents cboProfil2 As ComboBox
    Friend WithEvents chkAktiv2 As CheckBox
    Friend WithEvents cmdColor2 As Button
    Friend WithEvents cboLineWidth3 As ComboBox
    Friend WithEvents cboDiagramm3 As ComboBox
    Friend WithEvents cboProfil3 As ComboBox
    Friend WithEvents chkAktiv3 As CheckBox
    Friend WithEvents cmdColor3 As Button
    Friend WithEvents cboLineWidth4 As ComboBox
    Friend WithEvents cboDiagramm4 As ComboBox
    Friend WithEvents cboProfil4 As ComboBox
    Friend WithEvents chkAktiv4 As CheckBox
    Friend WithEvents cmdColor4 As Button
    Friend WithEvents lblProfil As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblFarbe As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblStaerke As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblP1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblP2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblP3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblP4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cboFKLineWidth As ComboBox
    Friend WithEvents cmdFKColor As Button
    Friend WithEvents lblFK As Telerik.WinControls.UI.RadLabel
    Friend WithEvents grbProfile As GroupBox
    Friend WithEvents OKButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
