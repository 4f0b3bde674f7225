' Activation results; OK is -1, so Undefined is 0 and NoKey is 1.
Namespace Activation
Public Enum ActivationState
	OK = -1
	Undefined
	NoKey
	NoTime
	TimeBack
	WrongKeyStructure
	InvalidKey
	InvalidDrive
	WrongDate
End Enum
End Namespace
