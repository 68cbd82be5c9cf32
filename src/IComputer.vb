''' <summary>
''' A computer player: Put makes its move on the board it was given.
''' </summary>
Public Interface IComputer
    Sub Put()
End Interface
