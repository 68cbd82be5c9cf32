Imports System.Drawing.Point

Public Class Computer2
    Implements IComputer

    Sub New(ByVal Grid As ReverseGrid, ByVal Standard As CellStatus)
        Me.Grid = Grid
        Me.Standard = Standard
    End Sub
    Private Grid As ReverseGrid
    Public Standard As CellStatus

    ''' <summary>
    ''' Corners are tried in fixed order: top-left, bottom-left, top-right, bottom-right. Y is the
    ''' row, as Cell draws it.
    ''' </summary>
    Public Sub Put() Implements IComputer.Put
        If Grid.CanPut(Standard, 0, 0) Then
            Grid.Put(Standard, 0, 0)
            Return
        End If
        If Grid.CanPut(Standard, 0, Grid.YCount - 1) Then
            Grid.Put(Standard, 0, Grid.YCount - 1)
            Return
        End If
        If Grid.CanPut(Standard, Grid.XCount - 1, 0) Then
            Grid.Put(Standard, Grid.XCount - 1, 0)
            Return
        End If
        If Grid.CanPut(Standard, Grid.XCount - 1, Grid.YCount - 1) Then
            Grid.Put(Standard, Grid.XCount - 1, Grid.YCount - 1)
            Return
        End If
        ' With no corner open, plays the first legal move in row order. With none, the board is
        ' unchanged.
        For Y As Integer = 0 To Grid.YCount - 1
            For X As Integer = 0 To Grid.XCount - 1
                If Grid.CanPut(Standard, X, Y) Then
                    Grid.Put(Standard, X, Y)
                    Return
                End If
            Next
        Next
    End Sub

End Class
