' Table column kinds numbered 1 to 4 in declaration order.
Namespace Entities
Public Enum TabellenspaltenTyp
    TextBoxColumn = 1  
	CheckBoxColumn
	NumericColumn
	ProgressBarColumn
End Enum
End Namespace
