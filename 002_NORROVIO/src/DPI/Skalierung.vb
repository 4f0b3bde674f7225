' Holds one shared DPI scale factor, which is set through SetSkalierungsFaktor and read back
' statically.
Imports System.Drawing
Namespace DPI
Public Class Skalierung

	''' <summary>
	''' Until SetSkalierungsFaktor is called, the factor stays at (-1, -1).
	''' </summary>
	Private Shared _skalierungsFaktor As SizeF = New SizeF(-1, -1)
	

	Public Shared Sub SetSkalierungsFaktor(faktor As SizeF)
		_skalierungsFaktor = faktor
	End Sub

	Public Shared ReadOnly Property SkalierungsFaktor As SizeF
		Get
			Return _skalierungsFaktor
		End Get
	End Property

	Public Shared ReadOnly Property CurrentDpi As Single
		Get
			' Derives the DPI from the width factor against the 96-DPI base. For example, 1.25
			' gives 120, while the unset factor gives -96.
			Return SkalierungsFaktor.Width * 96
		End Get
	End Property
	
End Class
End Namespace
