' Holds one problem found during a CSV import: file name, line number, column name and message,
' all set once by the constructor.
Namespace Import.CSV
Public Class ReaderImportError

    Private mstrFileName As String
    Private mintLine As Integer
    Private mstrColumn As String
    Private mstrMessage As String

    Public Sub New(pstrFileName As String,
                   pintLine As Integer,
                   pstrColumn As String,
                   pstrMessage As String)

        mstrFileName = pstrFileName
        mintLine = pintLine
        mstrColumn = pstrColumn
        mstrMessage = pstrMessage

    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return mstrFileName
        End Get
    End Property

    Public ReadOnly Property Line() As Integer
        Get
            Return mintLine
        End Get
    End Property

    Public ReadOnly Property Column() As String
        Get
            Return mstrColumn
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return mstrMessage
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Tab-separated output; Column is Nothing for whole-row errors such as a wrong field
        ' count, and then prints as empty text.
        Return Me.FileName & vbTab & Me.Line & vbTab & Me.Column & vbTab & Me.Message
    End Function


End Class
End Namespace
