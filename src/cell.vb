' Represents one board square: its status, its grid position and the pixel rectangle derived from
' the grid's CellSize. Focus clears the flag on every grid cell and then sets this one. Draw
' paints a piece as two overlapping ellipses in colours chosen by status, plus an orange outline
' when the cell is focused.
Imports System.Drawing

Public Class Cell

    Sub New(ByVal Grid As ReverseGrid, ByVal Position As Point)
        Me.Grid = Grid
        Me.Position = Position
        ' For example, with CellSize 40, position (2,3) gives a rectangle at (80,120) that is 40
        ' by 40.
        With Rectangle
            .X = Position.X * Grid.CellSize
            .Y = Position.Y * Grid.CellSize
            .Width = Grid.CellSize : .Height = Grid.CellSize
        End With
    End Sub
    Public Status As CellStatus
    Public Grid As ReverseGrid
    Public Position As Point
    Public Rectangle As Rectangle
    Public Focused As Boolean
    ''' <summary>
    ''' Clears every cell in the grid first, so that only this cell keeps the flag.
    ''' </summary>
    Public Sub Focus()
        For X As Integer = 0 To Grid.XCount - 1
            For Y As Integer = 0 To Grid.YCount - 1
                Grid(X, Y).Focused = False
            Next
        Next
        Focused = True
    End Sub

    ''' <summary>
    ''' Each cell owns its two brushes, and Draw recolours them on every call.
    ''' </summary>
    Private FrontBrush As New SolidBrush(Color.Black), BackBrush As New SolidBrush(Color.White)
    Public Sub Draw(ByVal g As Graphics)
        Dim Area As Rectangle = Rectangle
        ' Shrinks the area by 2 pixels on each side, so a 40 by 40 cell draws a 36 by 36 piece.
        Area.Inflate(-2, -2)

        Select Case Status
            Case CellStatus.Black
                FrontBrush.Color = Color.Blue
                BackBrush.Color = Color.Yellow
            Case CellStatus.White
                FrontBrush.Color = Color.Yellow
                BackBrush.Color = Color.Blue
        End Select

        If Status <> CellStatus.Nothing Then
            ' The offsets are zero, so the front ellipse covers the back one exactly.
            Area.Y += 0
            g.FillEllipse(BackBrush, Area)
            Area.Y -= 0
            g.FillEllipse(FrontBrush, Area)
        End If
        If Focused Then
            g.DrawRectangle(Pens.Orange, Area)
        End If

    End Sub

End Class
