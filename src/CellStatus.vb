''' <summary>
''' A square's state. Nothing, the first value, is an empty square, so a new Cell reads as empty.
''' </summary>
Public Enum CellStatus
    [Nothing]
    Black
    White
End Enum
