' Describes one column of a complex load table (name, header, width, alignment, value type), with
' the shorter constructors chaining into the full one to fill in defaults.
Namespace UI.Last
    Public Class KomplexeLastTabellenSpalte
        Public Sub New(name As String, header As String)
            Me.New(name, header, GetType(Double))
        End Sub
        Public Sub New(name As String, header As String, typ As Type)
            ' Without these arguments a column is 120 wide, has an empty unit-free header and is
            ' aligned MiddleCenter.
            Me.New(name, header, typ, 120, "")
        End Sub
        Public Sub New(name As String, header As String, typ As Type, breite As Integer, headerOhneEinheit As String)
            Me.New(name, header, typ, breite, headerOhneEinheit, ContentAlignment.MiddleCenter)
        End Sub
        Public Sub New(name As String, header As String, typ As Type, breite As Integer, headerOhneEinheit As String, textAlign As ContentAlignment)
            Me.Name = name
            Me.HeaderText = header
            Me.Breite = breite
            Me.TextAlign = textAlign
            Me.HeaderOhneEinheit = headerOhneEinheit
            Me.Typ = typ
        End Sub
        Public Property Name As String
        Public Property HeaderText As String
        Public Property HeaderOhneEinheit As String
        Public Property Breite As Integer
        Public Property TextAlign As ContentAlignment
        Public Property Typ As Type
        Public ReadOnly Property HeaderTextOhneUmbrueche As String
            Get
                ' A null or empty header comes back unchanged, so Replace is never called on
                ' Nothing.
                If String.IsNullOrEmpty(Me.HeaderText) Then
                    Return Me.HeaderText
                End If
                ' CrLf is replaced first so each Windows break becomes one space, and a lone Lf is
                ' then dropped: "Last" CrLf "[kN]" gives "Last [kN]", "A" Lf "B" gives "AB".
                Return Me.HeaderText.Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, "")
            End Get
        End Property
    End Class
End Namespace
