' Bit flags, so one value can select event log, e-mail or both.
Namespace Modules
	<Flags()> _
	Public Enum PublishMediaID
		EventLog = 1
		EMail = 2
	End Enum
End Namespace
