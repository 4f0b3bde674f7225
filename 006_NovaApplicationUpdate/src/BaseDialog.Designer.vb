<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseDialog
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseDialog))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLand = New System.Windows.Forms.Label()
        Me.lblEntwicklungDer = New System.Windows.Forms.Label()
        Me.mailtoNOVA = New System.Windows.Forms.LinkLabel()
        Me.linkNova = New System.Windows.Forms.LinkLabel()
        Me.lblTelefon = New System.Windows.Forms.Label()
        Me.lblPLZOrt = New System.Windows.Forms.Label()
        Me.lblStrasse = New System.Windows.Forms.Label()
        Me.lblNova = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-80, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(578, 80)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblLand)
        Me.Panel1.Controls.Add(Me.lblEntwicklungDer)
        Me.Panel1.Controls.Add(Me.mailtoNOVA)
        Me.Panel1.Controls.Add(Me.linkNova)
        Me.Panel1.Controls.Add(Me.lblTelefon)
        Me.Panel1.Controls.Add(Me.lblPLZOrt)
        Me.Panel1.Controls.Add(Me.lblStrasse)
        Me.Panel1.Controls.Add(Me.lblNova)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 383)
        Me.Panel1.TabIndex = 8
        '
        'lblLand
        '
        Me.lblLand.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLand.Location = New System.Drawing.Point(8, 304)
        Me.lblLand.Name = "lblLand"
        Me.lblLand.Size = New System.Drawing.Size(104, 16)
        Me.lblLand.TabIndex = 29
        Me.lblLand.Text = "Deutschland"
        '
        'lblEntwicklungDer
        '
        Me.lblEntwicklungDer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntwicklungDer.ForeColor = System.Drawing.Color.Navy
        Me.lblEntwicklungDer.Location = New System.Drawing.Point(8, 232)
        Me.lblEntwicklungDer.Name = "lblEntwicklungDer"
        Me.lblEntwicklungDer.Size = New System.Drawing.Size(104, 16)
        Me.lblEntwicklungDer.TabIndex = 28
        Me.lblEntwicklungDer.Text = "lblEntwicklungDer"
        '
        'mailtoNOVA
        '
        Me.mailtoNOVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mailtoNOVA.Location = New System.Drawing.Point(8, 360)
        Me.mailtoNOVA.Name = "mailtoNOVA"
        Me.mailtoNOVA.Size = New System.Drawing.Size(104, 16)
        Me.mailtoNOVA.TabIndex = 26
        Me.mailtoNOVA.TabStop = True
        Me.mailtoNOVA.Text = "info@vendor.example"
        '
        'linkNova
        '
        Me.linkNova.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkNova.Location = New System.Drawing.Point(8, 344)
        Me.linkNova.Name = "linkNova"
        Me.linkNova.Size = New System.Drawing.Size(104, 16)
        Me.linkNova.TabIndex = 25
        Me.linkNova.TabStop = True
        Me.linkNova.Text = "www.vendor.example"
        '
        'lblTelefon
        '
        Me.lblTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefon.Location = New System.Drawing.Point(8, 328)
        Me.lblTelefon.Name = "lblTelefon"
        Me.lblTelefon.Size = New System.Drawing.Size(112, 16)
        Me.lblTelefon.TabIndex = 24
        Me.lblTelefon.Text = "Tel. +49 (0) 123 456 78-0"
        '
        'lblPLZOrt
        '
        Me.lblPLZOrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLZOrt.Location = New System.Drawing.Point(8, 288)
        Me.lblPLZOrt.Name = "lblPLZOrt"
        Me.lblPLZOrt.Size = New System.Drawing.Size(104, 16)
        Me.lblPLZOrt.TabIndex = 23
        Me.lblPLZOrt.Text = "12345 Musterstadt"
        '
        'lblStrasse
        '
        Me.lblStrasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrasse.Location = New System.Drawing.Point(8, 272)
        Me.lblStrasse.Name = "lblStrasse"
        Me.lblStrasse.Size = New System.Drawing.Size(96, 16)
        Me.lblStrasse.TabIndex = 22
        Me.lblStrasse.Text = "Beispielstr. 1"
        '
        'lblNova
        '
        Me.lblNova.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNova.Location = New System.Drawing.Point(8, 256)
        Me.lblNova.Name = "lblNova"
        Me.lblNova.Size = New System.Drawing.Size(104, 16)
        Me.lblNova.TabIndex = 21
        Me.lblNova.Text = "NOVA Software GmbH"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(120, 80)
        Me.Panel2.TabIndex = 11
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(376, 352)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(104, 24)
        Me.cmdOK.TabIndex = 27
        Me.cmdOK.Text = "&OK"
        '
        'BaseDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(490, 383)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BaseDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NOVA Software GmbH"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents mailtoNOVA As System.Windows.Forms.LinkLabel
    Friend WithEvents linkNova As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTelefon As System.Windows.Forms.Label
    Friend WithEvents lblPLZOrt As System.Windows.Forms.Label
    Friend WithEvents lblStrasse As System.Windows.Forms.Label
    Friend WithEvents lblNova As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblEntwicklungDer As System.Windows.Forms.Label
    Friend WithEvents lblLand As System.Windows.Forms.Label
End Class
