Namespace Import.CSV
  ''' <summary>
  ''' Values start at 1, so a default zero is not a defined schema.
  ''' </summary>
  Public Enum ReaderSchema
    AllString = 1           ' Alle Spalten werden als string interpretiert
    AutoDetect = 2          ' Der Typ der Spalten wird von der Klasse erkannt
    SpecifiedSchema = 3     ' Der Typ wird vom Aufrufer vorgeschlagen.
    NameTypeBezeichner = 4  ' Zeile 1 Spaltennamen, Zeile 2 Typen, Zeile 3 Bezeichnungen (werden ueberlesen).
  End Enum
End Namespace
