' Chooses the computer's move in three tiers. It takes a corner if one is accepted. Otherwise it
' takes the first legal cell that leaves every corner unplayable for the opponent. If every legal
' cell fails that test, it takes the first legal cell in scan order. Each trial move is made on a
' copy of the grid, so only the chosen move reaches the shared grid.
Imports System.Drawing.Point

Public Class Computer3
    Implements IComputer


    Sub New(ByVal Grid As ReverseGrid, ByVal ComputerColor As CellStatus)
        Me.Grid = Grid
        Me.ComputerColor = ComputerColor
    End Sub
    Private Grid As ReverseGrid
    Public ComputerColor As CellStatus

    Public Sub Put() Implements IComputer.Put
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
        Dim TempGrid As ReverseGrid
        Dim PlayerColor As CellStatus
        ' The opponent is always the opposite colour. Any computer colour other than Black makes
        ' the opponent Black.
        If ComputerColor = CellStatus.Black Then PlayerColor = CellStatus.White Else PlayerColor = CellStatus.Black
        Dim Sample As Point
        ' Collects every legal cell seen, in scan order, so the fallback at the end has a move to
        ' use.
        Dim Samples As New ArrayList
        For Y As Integer = 0 To Grid.YCount - 1
            For X As Integer = 0 To Grid.XCount - 1
                If Grid.CanPut(ComputerColor, X, Y) Then
                    Samples.Add(New Point(X, Y))
                    ' The candidate is tried on a copy, so the real grid changes only once a cell
                    ' is committed.
                    TempGrid = Grid.Copy
                    TempGrid.Put(ComputerColor, X, Y)
                    ' Select Case True stops at the first true case, and the empty case bodies
                    ' then reject the candidate so the scan continues. Only Case Else, where the
                    ' opponent can take no corner afterwards, commits the move.
                    Select Case True
                        Case TempGrid.CanPut(PlayerColor, 0, 0)
                        Case TempGrid.CanPut(PlayerColor, 0, Grid.YCount - 1)
                        Case TempGrid.CanPut(PlayerColor, Grid.XCount - 1, 0)
                        Case TempGrid.CanPut(PlayerColor, Grid.XCount - 1, Grid.YCount - 1)
                        Case Else
                            Grid.Put(ComputerColor, X, Y)
                            Return
                    End Select
                End If
            Next
        Next
        ' Every candidate opened a corner to the opponent, so the first legal cell found is used
        ' instead.
        Sample = Samples(0)
        Grid.Put(ComputerColor, Sample.X, Sample.Y)
    End Sub

End Class
