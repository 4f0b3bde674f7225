''' <summary>
''' konfigurierbare Pfad Textbox
''' </summary>
Public Class PathTextBox
    Inherits TextBox
    ''' <summary>
    ''' Copy of Text taken over in TextChanged; Path and Valid read this copy, not Text.
    ''' </summary>
    Private mstrPath As String
    Private mstrMessage As String
    Private mHighlightColor As System.Drawing.Color
    ''' <summary>
    ''' Back color captured in the constructor and restored whenever the text becomes valid again.
    ''' </summary>
    Private mOriginalColor As System.Drawing.Color
    ''' <summary>
    ''' Set once the invalid-path message has been handled for the current text and reset by
    ''' TextChanged, so the message appears at most once per edit.
    ''' </summary>
    Private mbCommunicated As Boolean
    ''' <summary>
    ''' Re-entrancy guard for LostFocus, because MsgBox and Me.Focus inside the handler can move
    ''' focus and raise LostFocus again.
    ''' </summary>
    Private mbValidating As Boolean

    Public Event PathChanged As EventHandler
    Public Event ValidChanged As EventHandler

    Public Sub New()
        Me.mHighlightColor = Color.Red
        Me.mOriginalColor = Me.BackColor
    End Sub

    ''' <summary>
    ''' Path ist das neue Text-Property: Es wird überprüft
    ''' </summary>
    Public Property Path() As String
        Get
            Return mstrPath
        End Get
        Set(ByVal value As String)
            ' Assigning Text raises TextChanged, which stores the value in mstrPath and recolors
            ' the box, so Path only changes through that handler.
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' zugewiesener Rückmeldungstext bei ungültigem Pfad
    ''' </summary>
    Public Property Message() As String
        Get
            Return mstrMessage
        End Get
        Set(ByVal value As String)
            mstrMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Darstellungsfarbe bei falschem Wert
    ''' </summary>
    Public Property HighlightColor() As System.Drawing.Color
        Get
            Return mHighlightColor
        End Get
        Set(ByVal value As Drawing.Color)
            mHighlightColor = value
        End Set
    End Property

    ''' <summary>
    ''' gibt an ob PATH in Ordnung ist 
    ''' </summary>
    ''' <returns>Wert ist gültig</returns>
    Public ReadOnly Property Valid() As Boolean
        Get
            ' Only checks that the string is accepted as a directory path, not that the directory
            ' exists; an empty or Nothing path fails with an ArgumentException and counts as
            ' invalid, while other exceptions propagate to the caller.
            Try
                Dim directory As New System.IO.DirectoryInfo(mstrPath)
                Return True
            Catch ex As NotSupportedException
                Return False
            Catch ex As ArgumentException
                Return False
            Catch
                Throw
            End Try
        End Get
    End Property

    Private Sub mTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        mstrPath = Me.Text
        If Me.Valid Then
            Me.BackColor = mOriginalColor
        Else
            Me.BackColor = mHighlightColor
        End If
        ' Raised on every text change, even when validity did not change.
        RaiseEvent ValidChanged(Me, New EventArgs)

        mbCommunicated = False
    End Sub

    Private Sub mTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        If mbValidating = False Then
            Try
                mbValidating = True
                If Me.Valid Then
                    RaiseEvent PathChanged(Me, New EventArgs)
                Else
                    If mbCommunicated Then
                    Else
                        mbCommunicated = True
                        ' The {0} placeholder in Message is replaced by the bracketed path, e.g.
                        ' abc becomes [abc]; an empty path shows no message, but focus is still
                        ' pulled back.
                        If Not String.IsNullOrEmpty(mstrPath) Then MsgBox(mstrMessage.Replace("{0}", "[" & mstrPath & "]"), MsgBoxStyle.Exclamation, Nova.Tools.GetExeVersion.FileDescription)
                        Me.Focus()
                    End If
                End If
            Catch ex As Exception
                Dim eh As New ExceptionHandler(ex)
                eh.Publish()
            Finally
                ' Cleared in Finally so a failing message or focus call does not leave the guard
                ' set.
                mbValidating = False
            End Try
        End If
    End Sub
End Class
