Namespace CheckSum

    ''' <summary>
    ''' Contract for data that carries a checksum. RawData excludes CS and SV. CheckSum and IsValid
    ''' are read-only and derive from RawData. GetRawDataWithCheckSum returns a copy, and SV is
    ''' included only when SaltedCheckSum is true.
    ''' </summary>
    Public Interface ICheckSum
        ''' <summary>
        ''' Die CheckSum ohne CS und SV.
        ''' </summary>
        ReadOnly Property RawData() As String

        ''' <summary>
        ''' Wird beim Setzen mit <see cref="RawData"/> berechnet.
        ''' </summary>
        ReadOnly Property CheckSum() As String

        ''' <summary>
        ''' Wird beim Setzen mit <see cref="RawData"/> berechnet.
        ''' </summary>
        ReadOnly Property IsValid() As Boolean

        ''' <summary>
        ''' Soll die CheckSum mit SV verschlüsselt sein?
        ''' </summary>
        Property SaltedCheckSum() As Boolean

        ''' <summary>
        ''' Der Wert mit dem SV wird ermittelt.
        ''' </summary>
        Property SaltedValue() As String

        ''' <summary>
        ''' Ermittelt die Checksumme und liefert sie zurück.
        ''' </summary>
        Function GetCalculatedCheckSumFromRawData() As String

        ''' <summary>
        ''' Liefert eine Kopie der Daten, die für die Checksummen-Berechnung verwendet werden, mit zusätzlich berechneter CheckSum.
        ''' Liefert keine SV, wenn SaltedCheckSum false ist.
        ''' </summary>
        ''' <returns>Der Datenstring ist modifiziert durch das Setzen von kritischen Werten.</returns>
        Function GetRawDataWithCheckSum() As String

    End Interface

End Namespace
