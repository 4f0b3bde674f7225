' Holds display settings for a load chart. For each of four motion profiles it keeps whether the
' profile is shown, its diagram number, its type, and its line colour and width, plus crosshair
' styling. The arrays have upper bound 4, so slots 1 to 4 are used, matching the ProfilTypeID
' values, and slot 0 stays unused. The read-only properties derive counts and the first or last
' enabled slot from the enabled flags.
Imports System.Drawing
Imports System.Xml.Serialization

Namespace UI.Last
  Public Class ChartSettings

    Public Enum ProfilTypeID
      Last_WEG = 1
      Last_GESCHWINDIGKEIT = 2
      Last_BESCHLEUNIGUNG = 3
      Last_RUCK = 4
    End Enum

    Private mDiagrammCount As Integer

    ''' <summary>
    ''' Indexed by 1-based slot; an index outside 0 to 4 makes the indexed properties throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private mProfilEnabled(4) As Boolean
    Private mProfilType(4) As ProfilTypeID
    Private mDiagramm(4) As Integer
    Private mColor(4) As Color
    Private mLineWidth(4) As Integer

    Private mCrosshairColor As Color
    Private mCrosshairLineWidth As Integer

    ''' <summary>
    ''' Enables all four slots with width 2 and sets colours indexed by ProfilTypeID; Diagramm and
    ''' ProfilType keep their default 0 until set.
    ''' </summary>
    Public Sub New()
      For f As Integer = 1 To 4
        mProfilEnabled(f) = True
        mLineWidth(f) = 2
      Next

      mColor(ProfilTypeID.Last_WEG) = Color.Red
      mColor(ProfilTypeID.Last_GESCHWINDIGKEIT) = Color.Blue
      mColor(ProfilTypeID.Last_BESCHLEUNIGUNG) = Color.FromArgb(64, 128, 128)
      mColor(ProfilTypeID.Last_RUCK) = Color.Brown

      mCrosshairColor = Color.Lime

      mCrosshairLineWidth = 2
    End Sub

    Public ReadOnly Property ActivFunctionsCount As Integer
      Get
        Dim functioncount As Integer = 0
        For functionIdx As Integer = 1 To 4
          If mProfilEnabled(functionIdx) Then functioncount = functioncount + 1
        Next

        Return functioncount
      End Get
    End Property

    Public ReadOnly Property FirstActivFunctionsIndex As Integer
      Get
        For functionIdx As Integer = 1 To 4
          If mProfilEnabled(functionIdx) Then Return functionIdx
        Next

        ' Nothing converts to 0 for Integer, so 0 means no slot is enabled;
        ' LastActivFunctionsIndex does the same.
        Return Nothing
      End Get
    End Property

    Public ReadOnly Property LastActivFunctionsIndex As Integer
      Get
        For functionIdx As Integer = 4 To 1 Step -1
          If mProfilEnabled(functionIdx) Then Return functionIdx
        Next

        Return Nothing
      End Get
    End Property

    ''' <summary>
    ''' Gives the highest diagram number among enabled slots, never below 1. E.g. slot 1 enabled on
    ''' diagram 2, slot 3 enabled on diagram 3 and slot 4 disabled on diagram 5 gives 3.
    ''' </summary>
    Public ReadOnly Property DiagrammCount As Integer
      Get
        Dim highestdiagramm As Integer = 1
        For functionIdx As Integer = 1 To 4
          If mProfilEnabled(functionIdx) AndAlso highestdiagramm < mDiagramm(functionIdx) Then
            highestdiagramm = mDiagramm(functionIdx)
          End If
        Next

        Return highestdiagramm
      End Get
    End Property

    ''' <summary>
    ''' Default property, so settings(2) = False disables slot 2.
    ''' </summary>
    Default Public Property ProfilEnabled(index As Integer) As Boolean
      Get
        Return mProfilEnabled(index)
      End Get
      Set(value As Boolean)
        mProfilEnabled(index) = value
      End Set
    End Property

    Public Property Diagramm(index As Integer) As Integer
      Get
        Return mDiagramm(index)
      End Get
      Set(value As Integer)
        mDiagramm(index) = value
      End Set
    End Property

    Public Property ProfilType(index As Integer) As ProfilTypeID
      Get
        Return mProfilType(index)
      End Get
      Set(value As ProfilTypeID)
        mProfilType(index) = value
      End Set
    End Property

    Public Property LineWidth(index As Integer) As Integer
      Get
        Return mLineWidth(index)
      End Get
      Set(value As Integer)
        mLineWidth(index) = value
      End Set
    End Property

    Public Property LineColor(index As Integer) As Color
      Get
        Return mColor(index)
      End Get
      Set(value As Color)
        mColor(index) = value
      End Set
    End Property

    ''' <summary>
    ''' XmlSerializer skips both crosshair properties, so they are not saved with serialized
    ''' settings.
    ''' </summary>
    <XmlIgnore()>
    Public Property CrosshairColor As Color
      Get
        Return mCrosshairColor
      End Get
      Set(value As Color)
        mCrosshairColor = value
      End Set
    End Property

    <XmlIgnore()>
    Public Property CrosshairLineWidth As Integer
      Get
        Return mCrosshairLineWidth
      End Get
      Set(value As Integer)
        mCrosshairLineWidth = value
      End Set
    End Property

    ''' <summary>
    ''' Copies enabled flags, widths, colours and crosshair settings; the target's Diagramm and
    ''' ProfilType values stay unchanged.
    ''' </summary>
    Public Sub CopyTo(clsChartSettings As ChartSettings)
      For f As Integer = 1 To 4
        clsChartSettings(f) = mProfilEnabled(f)
        clsChartSettings.LineWidth(f) = mLineWidth(f)
        clsChartSettings.LineColor(f) = mColor(f)
      Next

      clsChartSettings.CrosshairColor = mCrosshairColor
      clsChartSettings.CrosshairLineWidth = mCrosshairLineWidth
    End Sub

  End Class
End Namespace
