' Computes mass, moment of inertia and the equivalent radius and angle of a set of identical
' bodies arranged around a rotation axis. It wraps a stored body entity together with a
' calculating shape wrapper built by SetKoerper from the entity's shape entity. Both must refer to
' the same shape entity, so NeueKoerperInstanz updates the entity before rewrapping. Berechne
' first lets the shape compute its volume and radial factor, then derives the per-body mass, calls
' BerechneErsatzRadiusUndWinkel and writes total mass and inertia back into the entity.
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.Lib.Rechner.Mtr.Entitaeten
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions

Namespace Rechner.Mtr
  Public Class Einzelkoerper

#Region "- - P r o p e r t i e s - - "
#Region "- - - IKoerper - - -"
    Private _Entity As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper

    Public ReadOnly Property Entity As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper
      Get
        Return _Entity
      End Get
    End Property

    Private _Koerper As KoerperForm

    Public Property Koerper As KoerperForm
      Get
        Return _Koerper
      End Get
      Set(value As KoerperForm)
        _Koerper = value
      End Set
    End Property

    ''' <summary>
    ''' Only the material Sonstiges uses AbweichendeDichte; the setter writes that field for every
    ''' material, so it has no effect on the getter while another material is chosen.
    ''' </summary>
    Public Property Dichte As Double
      Get
        If Entity.Material.MaterialID = NORROVIO.DriveControl.Rechner.Mtr.Enums.Material.Sonstiges Then
          Return Entity.AbweichendeDichte
        Else
          Return Entity.Material.Dichte
        End If
      End Get
      Set(value As Double)
        Entity.AbweichendeDichte = value
      End Set
    End Property

    Public ReadOnly Property Schwerpunkt As Double
      Get
        ' Start offset plus the shape's own Schwerpunkt, so the result is measured from the same
        ' origin as AbweichenderStartpunkt.
        Return Me.Entity.AbweichenderStartpunkt + Me.Koerper.Schwerpunkt
      End Get
    End Property

#End Region

    Public ReadOnly Property VorzeichenAlsSymbol As String
      Get
        ' Only -1 gives "-"; 0 and every other value give "+".
        If Entity.Vorzeichen = -1 Then
          Return "-"
        Else
          Return "+"
        End If
      End Get
    End Property

#End Region


    Public Sub New(entity As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
      entity.Check4ArgumentNull(NameOf(entity), Nothing)
      Me._Entity = entity
      SetKoerper(entity.Koerper)
    End Sub

#Region "- - F u n c t i o n s - -"

    ''' <summary>
    ''' An unknown form throws before the entity is changed; the entity's Koerperform and Koerper
    ''' are set first so SetKoerper wraps the new shape entity, whose FormTyp selects the wrapper.
    ''' </summary>
    Public Sub NeueKoerperInstanz(formTyp As NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform)
      Dim detailsKoerper As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm
      Select Case formTyp
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder()
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.VertikalerZylinder()
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.Kegelstumpf()
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.Kugel()
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.Quader()
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
          detailsKoerper = New NORROVIO.DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm()
        Case Else : Throw New UnhandledEnumValueException(formTyp)
      End Select
      Me.Entity.Koerperform = formTyp
      Me.Entity.Koerper = detailsKoerper
      SetKoerper(detailsKoerper)
    End Sub

    Public Sub Berechne()
      ' Must run first: the mass and inertia below read Volumen and RadialFaktorFuerTraegheit,
      ' which the shape updates here.
      Me.Koerper.Berechne()
      ' Lengths, mass and inertia are in their calculation units and the density in kg/m³; the
      ' formulas work in m, kg and kgm², so each term is scaled by the units' SI factors.
      Dim laenge = RechnerLogikModul.KalkFaktor(DriveControl.Einheiten.Maß.Länge), masse = RechnerLogikModul.KalkFaktor(DriveControl.Einheiten.Maß.Masse), traegheit = RechnerLogikModul.KalkFaktor(DriveControl.Einheiten.Maß.Trägheit)
      Dim masseEinzeln As Double
      ' The general form has no volume: per-body mass and inertia are entered directly, the given
      ' inertia is added as is, and only the offset term Masse·AchsenAbstand² is converted from SI
      ' into the inertia unit.
      If Me.Entity.Koerperform = NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit Then
        Dim allgemeineForm = CType(Me.Koerper, AllgemeineKoerperForm)
        masseEinzeln = allgemeineForm.Entity.Masse
        BerechneErsatzRadiusUndWinkel(masseEinzeln)
        ' Masse must hold the total for all Anzahl bodies before the next line, whose offset term
        ' uses it.
        Me.Entity.Masse = masseEinzeln * Me.Entity.Anzahl
        Me.Entity.Traegheit = allgemeineForm.Entity.Traegheit * Me.Entity.Anzahl + Me.Entity.Masse * masse * (Me.Entity.AchsenAbstand * laenge) ^ 2 / traegheit
      Else
        ' Volume in length³ becomes m³, times density gives kg, then back into the mass unit;
        ' BerechneErsatzRadiusUndWinkel needs this single-body value.
        masseEinzeln = Me.Koerper.Volumen * laenge ^ 3 * Dichte / masse
        BerechneErsatzRadiusUndWinkel(masseEinzeln)
        Me.Entity.Masse = masseEinzeln * Me.Entity.Anzahl
        ' Each body contributes m·(k + d²), its own inertia per mass k plus the parallel-axis term
        ' for axis distance d. Example with all unit factors 1: a solid cylinder of diameter 0.2
        ' and length 1 has volume ≈ 0.0314; density 7850 gives ≈ 246.6 kg; k = 0.005 and d = 0
        ' give ≈ 1.233 kgm².
        Me.Entity.Traegheit = Me.Entity.Masse * masse * (Me.Koerper.RadialFaktorFuerTraegheit + Me.Entity.AchsenAbstand ^ 2) * laenge ^ 2 / traegheit
      End If
    End Sub


    ''' <summary>
    ''' Copies every entity field, takes the shape entity's Klonen result, then recomputes so Masse
    ''' and Traegheit agree with the copied inputs.
    ''' </summary>
    Public Function Klonen() As Einzelkoerper
      Dim result = New Einzelkoerper(New DriveControl.Rechner.Mtr.Entities.EinzelKoerper() With {
                                     .Beschreibung = Me.Entity.Beschreibung,
                                     .Koerperform = Me.Entity.Koerperform,
                                     .Koerper = Me.Entity.Koerper.Klonen,
                                     .Vorzeichen = Me.Entity.Vorzeichen,
                                     .AchsenAbstand = Me.Entity.AchsenAbstand,
                                     .AbweichenderStartpunkt = Me.Entity.AbweichenderStartpunkt,
                                     .Anzahl = Me.Entity.Anzahl,
                                     .RaeumlicheVerteilung = Me.Entity.RaeumlicheVerteilung,
                                     .StartWinkelAlpha = Me.Entity.StartWinkelAlpha,
                                     .VerteilungsWinkelDelta = Me.Entity.VerteilungsWinkelDelta,
                                     .Material = Me.Entity.Material,
                                     .AbweichendeDichte = Me.Entity.AbweichendeDichte,
                                     .ErsatzWinkel = Me.Entity.ErsatzWinkel,
                                     .ErsatzRadius = Me.Entity.ErsatzRadius,
                                     .Masse = Me.Entity.Masse,
                                     .Traegheit = Me.Entity.Traegheit
                                  })
      result.Berechne()
      Return result
    End Function

    Private Sub SetKoerper(formEntity As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
      ' Each FormTyp is paired with the wrapper of the same shape; the cast throws if the entity's
      ' runtime type does not match its FormTyp.
      Select Case formEntity.FormTyp
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
          Me.Koerper = New AllgemeineKoerperForm(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm))
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
          Me.Koerper = New HorizontalerZylinder(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder))
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
          Me.Koerper = New VertikalerZylinder(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.VertikalerZylinder))
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
          Me.Koerper = New Kegelstumpf(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.Kegelstumpf))
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
          Me.Koerper = New Kugel(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.Kugel))
        Case DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
          Me.Koerper = New Quader(CType(formEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.Quader))
        Case Else : Throw New PELNOVAN.Tools.UnhandledEnumValueException(formEntity.FormTyp)
      End Select
    End Sub

    ''' <summary>
    ''' Treats the Anzahl bodies as point masses on a circle of radius AchsenAbstand and locates
    ''' their combined centre of mass: ErsatzRadius is its distance from the axis and ErsatzWinkel
    ''' its angle in degrees.
    ''' </summary>
    Private Sub BerechneErsatzRadiusUndWinkel(masseEinzeln As Double)
      Dim MasseKoerper As Double
      Dim Pi As Double
      Pi = Math.PI

      Dim AlphaK As Double
      MasseKoerper = masseEinzeln * Me.Entity.Anzahl

      Dim AlphaRes(Me.Entity.Anzahl) As Double
      Dim XResRot(Me.Entity.Anzahl) As Double
      Dim YResRot(Me.Entity.Anzahl) As Double

      Dim XRes As Double
      Dim YRes As Double

      AlphaK = 0

      XRes = 0
      YRes = 0

      ' AufEinemPunkt puts every body at StartWinkelAlpha, so ErsatzRadius equals |AchsenAbstand|;
      ' GleichverteilungAufKreis spaces them 360/Anzahl apart, so their vectors cancel.
      Select Case Me.Entity.RaeumlicheVerteilung
        Case DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung.AufEinemPunkt
          AlphaK = 0
        Case DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung.GleichverteilungAufKreis
          AlphaK = 360 / Me.Entity.Anzahl
        Case DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung.WinkelverteilungSpeziell
          AlphaK = Me.Entity.VerteilungsWinkelDelta
        Case Else
          Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Entity.RaeumlicheVerteilung)
      End Select

      ' Angles of 360 or more are reduced by whole turns, e.g. start 300 with step 90 gives 300,
      ' 30, 120.
      For i As Integer = 0 To Entity.Anzahl - 1
        AlphaRes(i) = Me.Entity.StartWinkelAlpha + i * AlphaK

        While AlphaRes(i) >= 360
          AlphaRes(i) -= 360
        End While

      Next

      For i As Integer = 0 To Me.Entity.Anzahl - 1
        XResRot(i) = Me.Entity.AchsenAbstand * Math.Cos(Pi / 180 * AlphaRes(i))
        YResRot(i) = Me.Entity.AchsenAbstand * Math.Sin(Pi / 180 * AlphaRes(i))
      Next

      For i As Integer = 0 To Me.Entity.Anzahl - 1
        XRes = XRes + (masseEinzeln * XResRot(i))
        YRes = YRes + (masseEinzeln * YResRot(i))
      Next

      ' Rounding leaves a tiny resultant for cancelling layouts such as four bodies 90° apart;
      ' values under 1e-7 become 0, which then sets the angle to 0. No mass also gives radius 0.
      If (MasseKoerper <> 0) Then
        Me.Entity.ErsatzRadius = (Math.Sqrt(XRes ^ 2 + YRes ^ 2) / (MasseKoerper))
        If Me.Entity.ErsatzRadius < 0.0000001 Then
          Me.Entity.ErsatzRadius = 0
        End If
      Else
        Me.Entity.ErsatzRadius = 0
      End If

      If Me.Entity.AchsenAbstand <> 0 Then
        If Me.Entity.ErsatzRadius <> 0 Then
          ' XRes becomes the cosine of the resultant angle; YRes is divided by mass only, since
          ' the angle function uses just its sign and zero test.
          XRes = XRes / (MasseKoerper * Me.Entity.ErsatzRadius)
          YRes /= MasseKoerper

          Me.Entity.ErsatzWinkel = BerechneErsatzWinkelAusXYErsetzungen(XRes, YRes)

          If Me.Entity.ErsatzWinkel < 0 Then
            Me.Entity.ErsatzWinkel = 360 + Me.Entity.ErsatzWinkel
          End If

          If Me.Entity.ErsatzWinkel < 0.0001 Then
            Me.Entity.ErsatzWinkel = 0
          End If

        Else
          Me.Entity.ErsatzWinkel = 0
          Exit Sub
        End If
      Else
            Me.Entity.ErsatzWinkel = 0
      End If

    End Sub

    ''' <summary>
    ''' Returns, in degrees, the angle of a direction whose cosine is xErsetzung and whose y value
    ''' has the sign of yErsetzung. BErg is arccos(|x|) written with arctangent, the first-quadrant
    ''' reference angle, and the signs pick the quadrant; e.g. x = 0.5 gives BErg 60, so y &lt; 0
    ''' returns 300, and x = -0.5 with y &gt; 0 returns 120.
    ''' </summary>
    Public Shared Function BerechneErsatzWinkelAusXYErsetzungen(xErsetzung As Double, yErsetzung As Double) As Double
      Dim B As Double
      Dim BErg As Double
      Dim R As Double
      Dim oRad As Double

      oRad = 180 / Math.PI

      B = Math.Sqrt(1 - xErsetzung ^ 2)
      R = 2 * Math.Atan(1)   'Pi/2 rad

      ' When |x| = 1, B is 0, the quotient is -Infinity and BErg becomes 0 without an exception;
      ' those cases take the explicit branches anyway.
      BErg = oRad * (Math.Atan(-1 * Math.Abs(xErsetzung) / B) + R)

      If (yErsetzung = 0 And xErsetzung >= 0) Or (xErsetzung = 1) Then
        Return 0
      ElseIf (yErsetzung = 0 And xErsetzung < 0) Or (xErsetzung = -1) Then
        Return 180
      ElseIf yErsetzung > 0 And xErsetzung = 0 Then
        Return 90
      ElseIf yErsetzung < 0 And xErsetzung = 0 Then
        Return 270
      ElseIf yErsetzung > 0 And xErsetzung > 0 Then
        Return BErg
      ElseIf yErsetzung < 0 And xErsetzung > 0 Then
        Return 360 - BErg
      ElseIf yErsetzung > 0 And xErsetzung < 0 Then
        Return 180 - BErg
      ElseIf yErsetzung < 0 And xErsetzung < 0 Then
        Return 180 + BErg
      Else
        Return 0
      End If

    End Function

#End Region

  End Class
End Namespace
