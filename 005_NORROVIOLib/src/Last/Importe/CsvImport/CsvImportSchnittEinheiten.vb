' Describes the columns of an imported CSV table. CsvSpalteMitEinheit and EinheitUndMaß each tie a
' column index to a name, a unit and a measure kind. DataTableMitEinheit pairs the filled
' DataTable with its list of column descriptions. EinheitUndMassNameComparer sorts EinheitUndMaß
' items by where their Name stands in a fixed list, so columns come out in that order whatever
' order the file had.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities

Namespace Last.Importe.CsvImport

  Public Class CsvSpalteMitEinheit

    ''' <summary>
    ''' Only name is required; without the others the column has no unit, measure 0 and index -1.
    ''' </summary>
    Public Sub New(name As String, Optional einheit As Einheit = Nothing,
                   Optional mass As DriveControl.Einheiten.Maß = 0, Optional columnIndex As Integer = -1)
      Me.Name = name
      Me.Einheit = einheit
      Me.Mass = mass
      Me.ColumnIndex = columnIndex
    End Sub

    Public Property Name As String
    Public Property Einheit As Einheit
    Public Property ColumnIndex As Integer
    Public Property Mass As DriveControl.Einheiten.Maß
  End Class

  Public Class DataTableMitEinheit
    Public Property Table As DataTable
    Public Property Columns As IList(Of CsvSpalteMitEinheit)
  End Class

  Public Class EinheitUndMassNameComparer
    Implements IComparer(Of EinheitUndMaß)

    Private Shared _Instance As New EinheitUndMassNameComparer()

    ''' <summary>
    ''' The position in this list is the sort key; IndexOf on strings matches names exactly, case
    ''' included.
    ''' </summary>
    Public Shared ReadOnly Order As IList(Of String) = {
        "POS",
        "t",
        "n_a", "n_e",
        "v_a", "v_e",
        "J_a", "J_e",
        "m_a", "m_e",
        "JL_a", "JL_e",
        "T_a", "T_e",
        "Tp_a", "Tp_e",
        "I_a", "I_e",
        "Fp_a", "Fp_e", "Fs_a", "Fs_e",
        "Fa_a", "Fa_e",
        "R_a", "R_e",
        "Fz_a", "Fz_e", "Fr_a", "Fr_e",
        "Alpha_a", "Alpha_e"}

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Instance As EinheitUndMassNameComparer
      Get
        Return _Instance
      End Get
    End Property

    Public Function Compare(x As EinheitUndMaß, y As EinheitUndMaß) As Integer Implements IComparer(Of EinheitUndMaß).Compare
      If x Is y Then Return 0
      ' Nothing sorts before any item.
      If x Is Nothing Then Return -1

      If y Is Nothing Then Return 1

      ' A name not in Order gets -1, so it sorts before every listed name and ties with other
      ' unknown names; e.g. "t" (index 1) sorts before "n_a" (index 2).
      Dim xIndex = EinheitUndMassNameComparer.Order.IndexOf(x.Name)
      Dim yIndex = EinheitUndMassNameComparer.Order.IndexOf(y.Name)

      Return xIndex.CompareTo(yIndex)
    End Function
  End Class

  Public Class EinheitUndMaß

    Public Sub New(columnIndex As Integer, maß As DriveControl.Einheiten.Maß, einheit As Einheit, name As String)
      Me.ColumnIndex = columnIndex
      _Maß = maß
      _Einheit = einheit
      _Name = name
    End Sub

    Public Property ColumnIndex As Integer

    Private ReadOnly _Maß As DriveControl.Einheiten.Maß

    Public ReadOnly Property Maß As DriveControl.Einheiten.Maß
      Get
        Return _Maß
      End Get
    End Property

    Private ReadOnly _Einheit As Einheit

    Public ReadOnly Property Einheit As Einheit
      Get
        Return _Einheit
      End Get
    End Property

    Private ReadOnly _Name As String

    Public ReadOnly Property Name As String
      Get
        Return _Name
      End Get
    End Property

  End Class

End Namespace
