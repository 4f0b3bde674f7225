' Formats for Excel export: Xls, Csv and Xlsx, numbered from 1.
Namespace Export.Excel

  Public Enum ExportType
    Xls = 1
    Csv = 2
    Xlsx = 3
  End Enum

End Namespace
