' Supplies the German long texts that ChangeLog.Column.ToString inserts for recorded, changed and
' deleted values when ChangeLog.UseToStringPlaceholders is False. Each instance fixes its three
' texts in the constructor and only exposes them afterwards through the read-only
' IChangeLogPlaceholderReplacements properties.
Namespace NDM
	''' -----------------------------------------------------------------------------
	''' Project	 : Channel
	''' Class	 : NDM.ChangeLogPlaceholderReplacements
	''' -----------------------------------------------------------------------------
	Public Class ChangeLogPlaceholderReplacements
        Implements IChangeLogPlaceholderReplacements

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' Standardsatz Platzhaltertexte: erfasst, geändert nach, gelöscht
		''' </summary>
		''' -----------------------------------------------------------------------------
		Public Shared ReadOnly Property [Default]() As ChangeLogPlaceholderReplacements
			Get
				' Builds a new instance on every read, so no caller shares or alters a default.
				' ChangeLog.Column reads it once per placeholder lookup.
				Return New ChangeLogPlaceholderReplacements("erfasst", "geändert nach", "gelöscht")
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
			Public Sub New(ByVal recordedPlaceholderReplacement As String, ByVal changedToPlaceholderReplacement As String, ByVal deletedPlaceholderReplacement As String)
                ' Texts are kept as given with no check, so Nothing or empty strings would show up
                ' as such in log lines.
                _RecordedPlaceholderReplacement = recordedPlaceholderReplacement
                _ChangedToPlaceholderReplacement = changedToPlaceholderReplacement
                _DeletedPlaceholderReplacement = deletedPlaceholderReplacement
			End Sub
		#End Region

		#Region " Public Funktionen "
		#End Region

		#Region " Private Funktionen "
		#End Region

		#Region " Protected Funktionen "
		#End Region

		#Region " Properties "

            Private _RecordedPlaceholderReplacement As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Langtext für erfasst
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property RecordedPlaceholderReplacement() As String Implements IChangeLogPlaceholderReplacements.RecordedPlaceholderReplacement
                Get
                    ' Stands between the column name and the bracketed new value, as in "Qty
                    ' erfasst [5]".
                    Return _RecordedPlaceholderReplacement
                End Get
            End Property

            Private _ChangedToPlaceholderReplacement As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Langtext für geändert nach
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property ChangedToPlaceholderReplacement() As String Implements IChangeLogPlaceholderReplacements.ChangedToPlaceholderReplacement
                Get
                    ' Stands between the bracketed old and new values, as in "Qty [3] geändert
                    ' nach [5]".
                    Return _ChangedToPlaceholderReplacement
                End Get
            End Property

            Private _DeletedPlaceholderReplacement As String
            ''' -----------------------------------------------------------------------------
			''' <summary>
			''' Langtext für gelöscht
			''' </summary>
			''' -----------------------------------------------------------------------------
            Public ReadOnly Property DeletedPlaceholderReplacement() As String Implements IChangeLogPlaceholderReplacements.DeletedPlaceholderReplacement
                Get
                    ' Follows the bracketed old value when the new value is DBNull, as in "Qty [3]
                    ' gelöscht".
                    Return _DeletedPlaceholderReplacement
                End Get
            End Property


		#End Region

	End Class
End Namespace
