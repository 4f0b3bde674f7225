Imports PELNOVAN.Tools.Extensions

''' <remarks>Zum Speichern der Konfiguration verwenden Sie bitte immer die <see cref="SaveConfiguration"></see>-Erweiterung. ACHTUNG: Verändern Sie Konfigurationselemente nicht ohne durch Aufruf der <see cref="SaveConfiguration"></see>-Erweiterung zu speichern, da sonst der Zustand undefiniert und von Reihenfolge und Zufall abhängig ist!</remarks>
Public Class Environment

	Private _configuration As New Configuration.ClientConfiguration
	Public ReadOnly Property Config() As Configuration.ClientConfiguration
		Get
			Return _configuration
		End Get
	End Property

	''' <summary>
	''' Replaces the instance, so references obtained earlier from Config still point to the old
	''' configuration.
	''' </summary>
	Public Sub ResetConfiguration()
		_configuration = New Configuration.ClientConfiguration
	End Sub

	''' <summary>
	''' Persists the instance Config currently returns. After ResetConfiguration that is the new
	''' default one.
	''' </summary>
	Public Sub SaveConfiguration()
		Config.[Save]()
	End Sub

End Class
