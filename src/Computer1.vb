Imports System.Drawing.Point

Public Class Computer1
    Implements IComputer

    Sub New(ByVal Grid As ReverseGrid, ByVal Standard As CellStatus)
        Me.Grid = Grid
        Me.Standard = Standard
    End Sub
    Private Grid As ReverseGrid
    Public Standard As CellStatus

    ''' <summary>
    ''' Plays the first legal move, row by row from the top, left to right. With no legal move the
    ''' board is unchanged.
    ''' </summary>
    Public Sub Put() Implements IComputer.Put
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
