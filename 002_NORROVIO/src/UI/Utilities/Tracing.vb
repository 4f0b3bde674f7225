' Shows the newest lines of the current NLog log file in a rich text box, where the user can copy
' the selection or the whole text, or clear the log. On load, LoadLogFile asks
' GetCurrentLogFileName for the file path and ReadAllLines for its contents, then shows only the
' last MaxLineCount lines. GetCurrentLogFileName finds the "autoTrace" target and unwraps it down
' to its file target. Clearing empties both the file and the box, and Escape closes the form.
Imports Telerik.WinControls.UI
Imports NORROVIO.Extensions
Imports System.Text
Imports NORROVIO.UI.Common
Imports NLog
Imports NLog.Targets
Imports NLog.Targets.Wrappers


Namespace UI.Utilities
Public Class Tracing
    Inherits NorrovioForm

	Private Const TargetName As String = "autoTrace"
    Private Const MaxLineCount As Integer = 1000

	Sub New()

		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		Me.SetDefaultIcon()
	End Sub

    Private Sub AuswahlKopierenContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuswahlKopierenContextMenuItem.Click
        Cursor.Current = Cursors.WaitCursor

        If Not String.IsNullOrEmpty(LogRichTextBox.SelectedText) Then
            Clipboard.SetText(LogRichTextBox.SelectedText)
        End If
    End Sub

    Private Sub AllesKopierenContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllesKopierenContextMenuItem.Click
        Cursor.Current = Cursors.WaitCursor

        If Not String.IsNullOrEmpty(LogRichTextBox.Text) Then
            Clipboard.SetText(LogRichTextBox.Text)
        End If
    End Sub


    Private Sub LoeschenContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoeschenContextMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        ' The path is rendered again on each click, so it names the file for the current time.
        Dim strFilename As String = GetCurrentLogFileName()

        ' Deleting and then writing empty text leaves an empty file under the same name.
        IO.File.Delete(strFilename)
        IO.File.WriteAllText(strFilename, "")

        ' Log in RichTextBox löschen
        LogRichTextBox.Clear()

    End Sub

    Private Sub Tracing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Cursor.Current = Cursors.WaitCursor
		LoadLogFile()
	End Sub

	''' <summary>Daten reinladen</summary>
	Public Sub LoadLogFile()
		' Log in RichTextBox laden
		Dim strLogList = ReadAllLines(GetCurrentLogFileName())
		Dim nMin As Integer = 0
		LogRichTextBox.Clear()
		' A file of 1500 lines gives nMin = 1500 - 1000 = 500, so the loop shows indexes 500 to
		' 1499; a file of 1000 lines or fewer is shown whole.
		If strLogList.Count > MaxLineCount Then
			nMin = strLogList.Count - MaxLineCount
		End If
        Dim sbTmp As New StringBuilder(MaxLineCount)

        For i As Integer = nMin To strLogList.Count - 1
            sbTmp.AppendLine(strLogList(i))
        Next


        LogRichTextBox.AppendText(sbTmp.ToString)
    End Sub

    ' Die müssen wir erst mal online hier mit rein kopieren. Wir können ja NLog.Targets.ITargetWithFileName nicht reflektieren
    Private Shared Function GetCurrentLogFileName() As String

        Dim target As Target = LogManager.Configuration.FindTargetByName(TargetName)
        ' Wrapper targets can be nested, so the loop unwraps until it reaches a target that is not
        ' a wrapper; the cast below throws InvalidCastException if that target is not a
        ' FileTarget.
        Do While TypeOf (target) Is WrapperTargetBase
            target = CType(target, WrapperTargetBase).WrappedTarget
        Loop
        Dim fileTarget As FileTarget = CType(target, FileTarget)
        ' The file name is a layout that may depend on the event time, so rendering it with a
        ' timestamp of now gives the path of the file for the current time.
        Return fileTarget.FileName.Render(New LogEventInfo() With {.TimeStamp = DateTime.Now})
    End Function

    Private Shared Function ReadAllLines(filePath As String) As List(Of String)
        ' A missing file gives an empty list, so the view just stays empty.
        If Not IO.File.Exists(filePath) Then
            Return New List(Of String)
        End If
        ' FileShare.ReadWrite lets the file be opened even while another writer still holds it
        ' open.
        Using fs = IO.File.Open(filePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Using r = New IO.StreamReader(fs)
                Dim result As New List(Of String)()
                Do
                    Dim line As String = r.ReadLine()
                    If line Is Nothing Then Exit Do
                    result.Add(line)
                Loop
                Return result
            End Using
        End Using
    End Function


    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
End Namespace
