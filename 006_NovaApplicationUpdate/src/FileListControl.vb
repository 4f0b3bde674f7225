''' <summary>
''' Shows a Model.FileList in a ListView, one row per file, and labels the columns from the
''' application's customization strings. Assigning FileList rebuilds every row and raises
''' FileListChanged; each row keeps its File in Tag, which the default Item property uses to find
''' that row again.
''' </summary>
Public Class FileListControl

    Private mFileList As Model.FileList
    Public Event FileListChanged As EventHandler

    Public Sub SetTexte()

        With Application.Current.Customization
            colStatus.Text = .GetString("FileListControl_FileState")
            colName.Text = .GetString("FileListControl_FileName")
            colVersion.Text = .GetString("FileListControl_FileVersion")
            colDatum.Text = .GetString("FileListControl_FileDate")
            colSize.Text = .GetString("FileListControl_FileSize")
        End With

    End Sub

    Public Property FileList() As Model.FileList
        Get
            Return Me.mFileList
        End Get
        Set(ByVal Value As Model.FileList)

            ' Nothing is ignored, so the old list and rows stay and no event is raised.
            If Not Value Is Nothing Then
                Dim lFile As Model.File
                Dim lItem As ListViewItem

                Me.mFileList = Value
                Me.ListView.Items.Clear()

                For Each lFile In Me.mFileList

                    ' A new item already holds one empty subitem (its own text), so the cells
                    ' added below start at the second column.
                    lItem = New ListViewItem

                    lItem.SubItems.Add(lFile.Name)
                    lItem.SubItems.Add(lFile.Version)
                    lItem.SubItems.Add(lFile.LastWrite.ToString)
                    lItem.SubItems.Add(lFile.SizeText)
                    lItem.Tag = lFile

                    Me.ListView.Items.Add(lItem)

                Next

                RaiseEvent FileListChanged(Me, New EventArgs)

            End If

        End Set
    End Property

    Default ReadOnly Property Item(ByVal pFile As Model.File) As ListViewItem
        Get
            For Each lItem As ListViewItem In Me.ListView.Items
                ' Matching is by reference, so only the same File instance finds its row;
                ' otherwise Nothing is returned.
                If lItem.Tag Is pFile Then
                    Return lItem
                End If
            Next
            Return Nothing
        End Get
    End Property

End Class
