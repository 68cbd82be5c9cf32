' Chooses the computer's move by scanning the shared grid row by row, top to bottom and left to
' right. It places a piece on the first cell that Grid.CanPut accepts. If no cell is accepted, the
' method returns without placing anything.
Imports System.Drawing.Point

Public Class Computer1
    Implements IComputer

    Sub New(ByVal Grid As ReverseGrid, ByVal ComputerColor As CellStatus)
        Me.Grid = Grid
        Me.ComputerColor = ComputerColor
    End Sub
    Private Grid As ReverseGrid
    Public ComputerColor As CellStatus

    Public Sub Put() Implements IComputer.Put
        For Y As Integer = 0 To Grid.YCount - 1
            For X As Integer = 0 To Grid.XCount - 1
                If Grid.CanPut(ComputerColor, X, Y) Then
                    Grid.Put(ComputerColor, X, Y)
                    Return
                End If
            Next
        Next
    End Sub

End Class
