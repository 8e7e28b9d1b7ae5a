''' <summary>
''' State of a price-list row: INT_DOPPIO marks a row whose validity overlaps another row of the
''' same article (viewListini shows it in blue).
''' </summary>
Public Enum Stato_ListinoArticolo
    OK
    INT_DOPPIO
End Enum
