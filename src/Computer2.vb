' Chooses the computer's move by trying the four corners first, in a fixed order: top-left,
' bottom-left, top-right, then bottom-right. If none of them is accepted, it falls back to the
' same row-major scan used by Computer1.
Imports System.Drawing.Point

Public Class Computer2
    Implements IComputer

    Sub New(ByVal Grid As ReverseGrid, ByVal ComputerColor As CellStatus)
        Me.Grid = Grid
        Me.ComputerColor = ComputerColor
    End Sub
    Private Grid As ReverseGrid
    Public ComputerColor As CellStatus

    Public Sub Put() Implements IComputer.Put
        ' Each accepted check places the piece and returns immediately, so the later corners are
        ' never tried.
        If Grid.CanPut(ComputerColor, 0, 0) Then
            Grid.Put(ComputerColor, 0, 0)
            Return
        End If
        If Grid.CanPut(ComputerColor, 0, Grid.YCount - 1) Then
            Grid.Put(ComputerColor, 0, Grid.YCount - 1)
            Return
        End If
        If Grid.CanPut(ComputerColor, Grid.XCount - 1, 0) Then
            Grid.Put(ComputerColor, Grid.XCount - 1, 0)
            Return
        End If
        If Grid.CanPut(ComputerColor, Grid.XCount - 1, Grid.YCount - 1) Then
            Grid.Put(ComputerColor, Grid.XCount - 1, Grid.YCount - 1)
            Return
        End If
        ' This scan is reached only when no corner is accepted. If no cell is accepted at all,
        ' nothing is placed.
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
