' Three Excel export modes; Zeitintervalle is zero and therefore the default value.
Namespace Last
    Public Enum ExcelExportModus
        Zeitintervalle
        Zeitpunkte
        LineareSegmente
    End Enum
End Namespace
