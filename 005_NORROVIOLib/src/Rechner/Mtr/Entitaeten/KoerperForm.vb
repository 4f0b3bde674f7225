' Abstract base for the solid shapes used in the inertia calculation. Each subclass keeps its
' input entity in the base, fills Volumen and RadialFaktorFuerTraegheit in its own Berechne and
' gives its own Schwerpunkt. Cloning builds a new entity from the inputs, then copies the computed
' values through KloneBasisWerte. Shared helpers map each shape enum value to its language code
' and build the combo box entries from the same codes.
Imports PELNOVAN.Tools.Extensions
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools
Imports Rec = NORROVIO.DriveControl.Rechner.Mtr

Namespace Rechner.Mtr.Entitaeten
	Public MustInherit Class KoerperForm

#Region "Sprachcodes"

		''' <summary>
		''' These codes are shared by GetSprachCode and GetMtrComboBoxItems, so a shape maps to the
		''' same text key in both.
		''' </summary>
		Private Const SprachCodeAllgemein = "norrovio_MTRAllgTraegheit"
		Private Const SprachCodeZylHor = "norrovio_MTRZylHor"
		Private Const SprachCodeKegel = "norrovio_MTRKegel"
		Private Const SprachCodeKugel = "norrovio_MTRKugel"
		Private Const SprachCodeQuader = "norrovio_MTRQuader"
		Private Const SprachCodeZylVer = "norrovio_MTRZylVer"

#End Region

#Region "Member"

		Private _Volumen As Double
		''' <summary>
		''' Set by the subclass's Berechne. Kugel, for example, sets it to 0.4 times the radius
		''' squared.
		''' </summary>
		Private _RadialFaktorFuerTraegheit As Double
		''' <summary>
		''' Assigned once in the constructor and never replaced. Subclasses read it back cast to
		''' their own entity type.
		''' </summary>
		Private _BaseEntity As Rec.Entities.KoerperForm

#End Region

#Region "Methoden"

		''' <summary>
		''' Must derive Volumen and RadialFaktorFuerTraegheit from the entity's inputs.
		''' </summary>
		Public MustOverride Sub Berechne()
		Public MustOverride Function Klonen() As KoerperForm
		Public MustOverride ReadOnly Property Schwerpunkt As Double


		''' <summary>
		''' Covers the six shapes; any other value throws UnhandledEnumValueException.
		''' </summary>
		Public Shared Function GetSprachCode(formTyp As Rec.Enums.Koerperform) As String
			Select Case formTyp
				Case Rec.Enums.Koerperform.HorizontalerZylinder
					Return SprachCodeZylHor
				Case Rec.Enums.Koerperform.Kegelstumpf
					Return SprachCodeKegel
				Case Rec.Enums.Koerperform.Kugel
					Return SprachCodeKugel
				Case Rec.Enums.Koerperform.Quader
					Return SprachCodeQuader
				Case Rec.Enums.Koerperform.VertikalerZylinder
					Return SprachCodeZylVer
				Case Rec.Enums.Koerperform.AllgemeineTraegheit
					Return SprachCodeAllgemein
				Case Else
					Throw New UnhandledEnumValueException(formTyp)
			End Select
		End Function

		Public Shared Function GetMtrComboBoxItems() As KoerperformComboBoxItem()
			Dim items As New List(Of KoerperformComboBoxItem)

			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit, SprachCodeAllgemein, 1))
			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder, SprachCodeZylHor, 2))
			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder, SprachCodeZylVer, 3))
			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.Quader, SprachCodeQuader, 4))
			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel, SprachCodeKugel, 5))
			items.Add(New KoerperformComboBoxItem(DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf, SprachCodeKegel, 6))

			' Items are added with Sortierung 1 to 6, so sorting keeps that order. Changing a
			' Sortierung value reorders the list, whatever order the items were added in.
			Return items.OrderBy(Function(kf)
									 Return kf.Sortierung
								 End Function).ToArray()
		End Function

#End Region

#Region "Properties"

		Protected Sub New(entity As Rec.Entities.KoerperForm)
			' The entity is stored before any subclass constructor calls Berechne, which reads it
			' through BaseEntity.
			entity.Check4ArgumentNull("entity")
			_BaseEntity = entity
		End Sub

		Public Property Volumen() As Double
			Get
				Return _Volumen
			End Get
			Set(ByVal value As Double)
				_Volumen = value
			End Set
		End Property

		Public Property RadialFaktorFuerTraegheit() As Double
			Get
				Return _RadialFaktorFuerTraegheit
			End Get
			Set(ByVal value As Double)
				_RadialFaktorFuerTraegheit = value
			End Set
		End Property

		Public ReadOnly Property BaseEntity() As Rec.Entities.KoerperForm
			Get
				Return _BaseEntity
			End Get
		End Property

#End Region

#Region "Kopieren"
		''' <summary>
		''' Copies only the computed values. The subclass copies its own inputs when it builds the
		''' clone's entity.
		''' </summary>
		Protected Sub KloneBasisWerte(ByVal klon As KoerperForm)
			klon.Volumen = Me.Volumen
			klon.RadialFaktorFuerTraegheit = Me.RadialFaktorFuerTraegheit
		End Sub

#End Region

	End Class
End Namespace
