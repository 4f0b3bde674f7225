Namespace Import.CSV
  ''' <summary>
  ''' Values start at 1, so a default zero is not a defined schema.
  ''' </summary>
  Public Enum ReaderSchema
    AllString = 1           ' Alle Spalten werden als string interpretiert
    AutoDetect = 2          ' Der Typ der Spalten wird von der Klasse erkannt
    SpecifiedSchema = 3     ' Der Typ wird vom Aufrufer vorgeschlagen.
  End Enum
End Namespace
