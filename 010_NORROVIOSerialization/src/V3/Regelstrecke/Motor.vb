Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.IO
Imports System.Xml

Namespace V3.Regelstrecke

    Public Class Motor
        ''' <summary>
        ''' Motorliste oder Custom
        ''' </summary>
        <XmlAttribute>
        Public Property Art As String

        ''' <summary>
        ''' Schema der Datenbank
        ''' </summary>
        Public Property MotorSchema As XmlElement

        ''' <summary>
        ''' Daten für diesen Motor
        ''' </summary>
        Public Property MotorData As XmlElement


        ''' <summary>
        ''' Motor-ID bzw. Suchkriterium
        ''' </summary>
        <XmlText>
        Public Property Value As String

        ''' <summary>
        ''' Catalogue motors ("Fensania") carry their ID in Value. Customer motors give Nothing.
        ''' Integer.Parse throws if Value is not a whole number, and any other Art throws.
        ''' </summary>
        Public Function GetFensaniaMotorID() As Integer?

            Select Case Me.Art
                Case "Fensania"
                    Return Integer.Parse(Me.Value)
                Case "Customer"
                    Return Nothing
                Case Else
                    Throw New InvalidOperationException($"Unbekannter Motorentyp: '{Me.Art}'")
            End Select

        End Function

        ''' <summary>
        ''' Counterpart of GetFensaniaMotorID: only "Customer" yields an object, "Fensania" gives
        ''' Nothing and any other Art throws.
        ''' </summary>
        Public Function GetCustomerMotor() As V4.Regelstrecke.EigeneMotoren.CustomerMotor

            Select Case Me.Art
                Case "Fensania"
                    Return Nothing
                Case "Customer"
                    Dim cust As New V4.Regelstrecke.EigeneMotoren.CustomerMotor

                    Dim table As New DataTable()

                    ' The schema is read first so the table has its columns and types before the
                    ' data row is loaded.
                    Using strschema As New StringReader(Me.MotorSchema.OuterXml)
                        table.ReadXmlSchema(strschema)
                    End Using

                    Using strdata As New StringReader(Me.MotorData.OuterXml)

                        table.ReadXml(strdata)
                    End Using

                    ' Single throws unless the data holds exactly one row.
                    Dim r As DataRow = table.AsEnumerable.Single

                    ' Columns are read by name. A column missing from the schema makes Item throw
                    ' ArgumentException.
                    cust.Hersteller = r.Item("Hersteller")
                    cust.Baureihe = r.Item("Baureihe")
                    cust.GrundTyp = r.Item("GrundTyp")
                    cust.SpezialTyp = r.Item("SpezialTyp")
                    cust.TMax = r.Item("TMax")
                    cust.T0 = r.Item("T0")
                    cust.nMax = r.Item("nMax")
                    cust.TN = r.Item("TN")
                    cust.nN = r.Item("nN")
                    cust.U = r.Item("U")
                    cust.P = r.Item("P")
                    cust.J = r.Item("J")
                    cust.Masse = r.Item("Masse")
                    cust.B = r.Item("B")
                    cust.C = r.Item("C")
                    cust.E = r.Item("E")
                    cust.F = r.Item("F")
                    cust.Form = r.Item("Form")
                    cust.K = r.Item("K")
                    cust.L = r.Item("L")
                    cust.A_n = r.Item("A_n")
                    cust.D_n = r.Item("D_n")

                    Return cust

                Case Else
                    Throw New InvalidOperationException($"Unbekannter Motorentyp: '{Me.Art}'")
            End Select

        End Function
    End Class

End Namespace
