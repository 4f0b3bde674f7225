<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileListControl
    Inherits System.Windows.Forms.UserControl

    'FileListControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileListControl))
        Me.ListView = New System.Windows.Forms.ListView()
        Me.colStatus = New System.Windows.Forms.ColumnHeader()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colVersion = New System.Windows.Forms.ColumnHeader()
        Me.colDatum = New System.Windows.Forms.ColumnHeader()
        Me.colSize = New System.Windows.Forms.ColumnHeader()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ListView
        '
        Me.ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colStatus, Me.colName, Me.colVersion, Me.colDatum, Me.colSize})
        Me.ListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView.FullRowSelect = True
        Me.ListView.GridLines = True
        Me.ListView.Location = New System.Drawing.Point(0, 0)
        Me.ListView.MultiSelect = False
        Me.ListView.Name = "ListView"
        Me.ListView.Size = New System.Drawing.Size(396, 255)
        Me.ListView.SmallImageList = Me.ImageList
        Me.ListView.TabIndex = 0
        Me.ListView.UseCompatibleStateImageBehavior = False
        Me.ListView.View = System.Windows.Forms.View.Details
        '
        'colStatus
        '
        Me.colStatus.Text = "colStatus"
        Me.colStatus.Width = 22
        '
        'colName
        '
        Me.colName.Text = "colName"
        Me.colName.Width = 180
        '
        'colVersion
        '
        Me.colVersion.Text = "colVersion"
        Me.colVersion.Width = 80
        '
        'colDatum
        '
        Me.colDatum.Text = "colDatum"
        Me.colDatum.Width = 118
        '
        'colSize
        '
        Me.colSize.Text = "colSize"
        Me.colSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "PanelDelay.ico")
        Me.ImageList.Images.SetKeyName(1, "Play.ico")
        Me.ImageList.Images.SetKeyName(2, "OK.ico")
        Me.ImageList.Images.SetKeyName(3, "PanelExtra.ico")
        '
        'FileListControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ListView)
        Me.Name = "FileListControl"
        Me.Size = New System.Drawing.Size(396, 255)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents ListView As System.Windows.Forms.ListView
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDatum As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents colSize As System.Windows.Forms.ColumnHeader
End Class
