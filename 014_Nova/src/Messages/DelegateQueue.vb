' Provides two in-process publish/subscribe hubs, Messages and Queue, each a single shared
' instance created by the shared constructor and reached through Get. Handlers are registered per
' message type T, optionally with a condition, and kept as wrappers in one untyped list. Send
' picks the wrappers of exactly type T, evaluates every condition first and then invokes the
' chosen handlers in registration order. Queue adds removal of all handlers or of one type's
' handlers, and a count per type.
Namespace Messages

	''' <summary>
	''' Empty base class that every message type must derive from to satisfy the T constraints.
	''' </summary>
	Public MustInherit Class Message
	End Class

	''' <summary>
	''' Delegaten-Pattern, bei dem die registrierten Events nur querysichtig ablaufen (also ohne Rückgaben etwa)
	''' </summary>
	Public Class Messages
		''' <summary>
		''' Pairs a handler with its condition; OfType filters on the closed type of this class for
		''' each T.
		''' </summary>
		Private Class RegistrierteNachricht(Of T As {Message})
			Public Property Nachricht As Action(Of T)
			Public Property Bedingung As Func(Of T, Boolean)
		End Class

		Private Shared mSystemnachrichten As Messages
		Private mlistRegistrierteNachrichten As List(Of Object)
		Public Shared ReadOnly Property [Get] As Messages
			Get
				Return mSystemnachrichten
			End Get
		End Property

		Shared Sub New()
			mSystemnachrichten = New Messages
		End Sub

		Private Sub New()
			mlistRegistrierteNachrichten = New List(Of Object)
		End Sub

		Public Sub Register(Of T As Message)(ByVal message As Action(Of T))
			' The default condition accepts every message, so the handler runs on each Send of T.
			Me.Register(Of T)(message, Function(nachricht) True)
		End Sub

		Public Sub Register(Of T As Message)(ByVal message As Action(Of T), ByVal condition As Func(Of T, Boolean))
			mlistRegistrierteNachrichten.Add(
				New RegistrierteNachricht(Of T)() With {.Nachricht = message, .Bedingung = condition})
		End Sub

		Public Sub Unregister(Of T As Message)(ByVal message As Action(Of T))
			Dim registriertenNachrichtenBuffer() As RegistrierteNachricht(Of T)
			' Copied to an array first because removing from the list while enumerating OfType
			' over it would throw. Every registration whose delegate equals the given one is
			' removed, so one call also removes an action that was registered twice.
			registriertenNachrichtenBuffer = mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))().ToArray()
			For Each nachricht As RegistrierteNachricht(Of T) In registriertenNachrichtenBuffer
				If Object.Equals(nachricht.Nachricht, message) Then
					mlistRegistrierteNachrichten.Remove(nachricht)
				End If
			Next
		End Sub

		Public Sub Send(Of T As {Message})(ByVal message As T)
			' Matching is by exact T: a handler registered for a base message type is not chosen
			' when a derived type is sent, because RegistrierteNachricht(Of Base) and
			' RegistrierteNachricht(Of Derived) are unrelated classes.
			For Each nachricht As Action(Of T) In GetRegistrierteNachrichten(Of T)(message)
				' An exception from a handler leaves Send, and the remaining handlers are not
				' called.
				nachricht(message)
			Next
		End Sub

		Private Function GetRegistrierteNachrichten(Of T As {Message})(ByVal systemnachricht As T) As IEnumerable(Of Action(Of T))
			Dim nachrichten As New List(Of Action(Of T))
			' The handlers are collected into a new list before any of them runs, so a handler may
			' register or unregister during Send without breaking this loop; a handler
			' unregistered during the same Send is still called this time.
			For Each nachricht As RegistrierteNachricht(Of T) In mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))()
				If nachricht.Bedingung(systemnachricht) Then
					nachrichten.Add(nachricht.Nachricht)
				End If
			Next

			Return nachrichten
		End Function
	End Class

	<System.Obsolete("Bitte NV.Tools.GlobalDelegate benutzen. Dies ist Nachfolger der Nova.Messages.Queue, mit Threadsicherheit und Unterstützung von Vererbung der Parameter/Messages. Weitere Änderungen: ArgumentNull- / SynchronizationLockExceptions")> _
	Public Class Queue
		Private Class RegistrierteNachricht(Of T As {Message})
			Public Property Nachricht As Action(Of T)
			Public Property Bedingung As Func(Of T, Boolean)
		End Class

		Private mlistRegistrierteNachrichten As List(Of Object)
		Private Shared mSystemnachrichten As Queue
		Public Shared ReadOnly Property [Get] As Queue
			Get
				Return mSystemnachrichten
			End Get
		End Property

		Shared Sub New()
			mSystemnachrichten = New Queue
		End Sub

		Private Sub New()
			mlistRegistrierteNachrichten = New List(Of Object)
		End Sub

		''' <summary>
		''' Registriert eine Action für alle nachfolgenden gesendeten Message(s) vom typ T.
		''' </summary>
		Public Sub Register(Of T As Message)(ByVal message As Action(Of T))
			Me.Register(Of T)(message, Function(nachricht) True)
		End Sub

		Public Sub Register(Of T As Message)(ByVal message As Action(Of T), ByVal condition As Func(Of T, Boolean))
			mlistRegistrierteNachrichten.Add(
				New RegistrierteNachricht(Of T)() With {.Nachricht = message, .Bedingung = condition})
		End Sub

		Public Sub Unregister(Of T As Message)(ByVal message As Action(Of T))
			Dim registriertenNachrichtenBuffer() As RegistrierteNachricht(Of T)
			registriertenNachrichtenBuffer = mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))().ToArray()
			For Each nachricht As RegistrierteNachricht(Of T) In registriertenNachrichtenBuffer
				If Object.Equals(nachricht.Nachricht, message) Then
					mlistRegistrierteNachrichten.Remove(nachricht)
				End If
			Next
		End Sub

		Public Sub ClearAll()
			mlistRegistrierteNachrichten.Clear()
		End Sub

		Public Sub Clear(Of T As Message)()
			Dim registriertenNachrichtenBuffer() As RegistrierteNachricht(Of T)
			' Same copy-then-remove pattern as Unregister, dropping every registration of exactly
			' type T whatever its handler.
			registriertenNachrichtenBuffer = mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))().ToArray()
			For Each nachricht As RegistrierteNachricht(Of T) In registriertenNachrichtenBuffer
				mlistRegistrierteNachrichten.Remove(nachricht)
			Next
		End Sub

		Public Sub Send(Of T As {Message})(ByVal message As T)
			For Each nachricht As Action(Of T) In GetRegistrierteNachrichten(Of T)(message)
				nachricht(message)
			Next
		End Sub

		Public Function GetRegisteredMessagesCount(Of T As {Message})() As Integer
			' Counts registrations, not distinct handlers, and ignores conditions.
			Return mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))().Count()
		End Function

		Private Function GetRegistrierteNachrichten(Of T As {Message})(ByVal systemnachricht As T) As IEnumerable(Of Action(Of T))
			Dim nachrichten As New List(Of Action(Of T))
			For Each nachricht As RegistrierteNachricht(Of T) In mlistRegistrierteNachrichten.OfType(Of RegistrierteNachricht(Of T))()
				If nachricht.Bedingung(systemnachricht) Then
					nachrichten.Add(nachricht.Nachricht)
				End If
			Next

			Return nachrichten
		End Function
	End Class
End Namespace
