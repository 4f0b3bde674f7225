' Holds the short bracketed tokens that ChangeLog.Column.ToString writes instead of long texts
' when ChangeLog.UseToStringPlaceholders is True. The shared ChangeLog.Placeholders property
' starts from Default and accepts any IChangeLogPlaceholders. Each instance keeps its three tokens
' fixed after construction.
Namespace NDM
	''' -----------------------------------------------------------------------------
	''' Project	 : Channel
	''' Class	 : ChangeLogPlaceholders
	''' -----------------------------------------------------------------------------
    Public Class ChangeLogPlaceholders
        Implements IChangeLogPlaceholders

		''' -----------------------------------------------------------------------------
		''' <summary>
        ''' Standardsatz Platzhalter: {RECORDED}, {CHANGEDTO}, {DELETED}
		''' </summary>
		''' -----------------------------------------------------------------------------
        Public Shared ReadOnly Property [Default]() As ChangeLogPlaceholders
            Get
                ' Builds a fresh instance on each read. ChangeLog.Placeholders takes one as its
                ' initial value, so later changes to that property do not touch this default.
                Return New ChangeLogPlaceholders("{RECORDED}", "{CHANGEDTO}", "{DELETED}")
            End Get
        End Property

		#Region " Konstruktoren "
			''' -----------------------------------------------------------------------------
			''' <summary>
			''' Konstruktor.
			''' </summary>
			''' <remarks>
			''' Wird wenn überhaupt von den entsprechenden Default-Propertys abgeleitet verwendet.
			''' </remarks>
			''' -----------------------------------------------------------------------------
            Public Sub New(ByVal recordedPlaceholder As String, ByVal changedToPlaceholder As String, ByVal deletedPlaceholder As String)
                ' Tokens are stored without validation, and any string given here is later written
                ' verbatim into log lines.
                _RecordedPlaceholder = recordedPlaceholder
                _ChangedToPlaceholder = changedToPlaceholder
                _DeletedPlaceholder = deletedPlaceholder
			End Sub
		#End Region

		#Region " Public Funktionen "
		#End Region

		#Region " Private Funktionen "
		#End Region

		#Region " Protected Funktionen "
		#End Region

		#Region " Properties "

            Private _RecordedPlaceholder As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Platzhaltertext für erfasst
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property RecordedPlaceholder() As String Implements IChangeLogPlaceholders.RecordedPlaceholder
                Get
                    ' Used for a value that was DBNull before. With the default tokens, the line
                    ' reads "Qty {RECORDED} [5]".
                    Return _RecordedPlaceholder
                End Get
            End Property

            Private _ChangedToPlaceholder As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Platzhaltertext für geändert nach
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property ChangedToPlaceholder() As String Implements IChangeLogPlaceholders.ChangedToPlaceholder
                Get
                    ' Used when both values are present. With the default tokens, the line reads
                    ' "Qty [3] {CHANGEDTO} [5]".
                    Return _ChangedToPlaceholder
                End Get
            End Property

            Private _DeletedPlaceholder As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Platzhaltertext für gelöscht
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property DeletedPlaceholder() As String Implements IChangeLogPlaceholders.DeletedPlaceholder
                Get
                    ' Used when the new value is DBNull. With the default tokens, the line reads
                    ' "Qty [3] {DELETED}".
                    Return _DeletedPlaceholder
                End Get
            End Property


		#End Region

	End Class
End Namespace
