''' <summary>
''' Installation location choices numbered 1 to 3; 0 matches no member.
''' </summary>
Public Enum InstallType
	FreiWaehlbarerOrdner = 1
	ProgrammeOrdner = 2
	NetzwerkOrdner = 3
End Enum
