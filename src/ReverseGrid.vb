Imports System.Drawing

''' <summary>
''' The board: its squares, the rules for placing and turning stones, and the drawing of its lines.
''' CellSize, XCount and YCount must be set before CreateGrid.
''' </summary>
Public Class ReverseGrid
    Public CellSize As Integer
    Public XCount As Integer
    Public YCount As Integer
    Public Cells(,) As Cell
    ''' <summary>Raised when a stone is placed.</summary>
    Public Event PutNew As EventHandler
    ''' <summary>Raised once for each captured stone as it turns.</summary>
    Public Event Reversed As EventHandler

    Default Public ReadOnly Property Grid(ByVal X As Integer, ByVal Y As Integer) As Cell
        Get
            Return Cells(X, Y)
        End Get
    End Property

    Public Sub CreateGrid()
        ReDim Cells(XCount - 1, YCount - 1)
        For X As Integer = 0 To XCount - 1
            For Y As Integer = 0 To YCount - 1
                Cells(X, Y) = New Cell(Me, New Point(X, Y))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Empties every square and sets the four centre stones, each colour on one diagonal.
    ''' </summary>
    Public Sub Initialize()
        For Each Cell As Cell In Cells
            Cell.Status = CellStatus.Nothing
        Next
        Dim CX As Integer = XCount \ 2, CY As Integer = YCount \ 2
        Cells(CX - 1, CY - 1).Status = CellStatus.White
        Cells(CX, CY).Status = CellStatus.White
        Cells(CX, CY - 1).Status = CellStatus.Black
        Cells(CX - 1, CY).Status = CellStatus.Black
    End Sub

    Public Function Count(ByVal Status As CellStatus) As Integer
        Dim N As Integer = 0
        For Each Cell As Cell In Cells
            If Cell.Status = Status Then N += 1
        Next
        Return N
    End Function

    ''' <summary>
    ''' The square whose Rectangle holds the pixel, or Nothing outside the board.
    ''' </summary>
    Public Function CellFromPoint(ByVal X As Integer, ByVal Y As Integer) As Cell
        For Each Cell As Cell In Cells
            If Cell.Rectangle.Contains(X, Y) Then Return Cell
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' How many stones a stone of Status at (X, Y) would capture in direction (DX, DY).
    ''' </summary>
    Private Function CaptureCount(ByVal Status As CellStatus, ByVal X As Integer, ByVal Y As Integer, ByVal DX As Integer, ByVal DY As Integer) As Integer
        Dim N As Integer = 0
        X += DX : Y += DY
        Do While X >= 0 AndAlso X < XCount AndAlso Y >= 0 AndAlso Y < YCount
            If Cells(X, Y).Status = CellStatus.Nothing Then Return 0
            If Cells(X, Y).Status = Status Then Return N
            N += 1
            X += DX : Y += DY
        Loop
        Return 0
    End Function

    Public Function CanPut(ByVal Status As CellStatus, ByVal X As Integer, ByVal Y As Integer) As Boolean
        If Cells(X, Y).Status <> CellStatus.Nothing Then Return False
        For DX As Integer = -1 To 1
            For DY As Integer = -1 To 1
                If CaptureCount(Status, X, Y, DX, DY) > 0 Then Return True
            Next
        Next
        Return False
    End Function

    Public Function PuttableCount(ByVal Status As CellStatus) As Integer
        Dim N As Integer = 0
        For X As Integer = 0 To XCount - 1
            For Y As Integer = 0 To YCount - 1
                If CanPut(Status, X, Y) Then N += 1
            Next
        Next
        Return N
    End Function

    ''' <summary>
    ''' Places the stone and turns the captured ones one by one. Where it captures nothing, the board
    ''' is unchanged and False is returned.
    ''' </summary>
    Public Function Put(ByVal Status As CellStatus, ByVal X As Integer, ByVal Y As Integer) As Boolean
        If Not CanPut(Status, X, Y) Then Return False
        Cells(X, Y).Status = Status
        RaiseEvent PutNew(Me, EventArgs.Empty)
        For DX As Integer = -1 To 1
            For DY As Integer = -1 To 1
                For N As Integer = 1 To CaptureCount(Status, X, Y, DX, DY)
                    Cells(X + DX * N, Y + DY * N).Status = Status
                    RaiseEvent Reversed(Me, EventArgs.Empty)
                Next
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A separate board of the same size and stones, with no handlers on its events.
    ''' </summary>
    Public Function Copy() As ReverseGrid
        Copy = New ReverseGrid
        Copy.CellSize = CellSize
        Copy.XCount = XCount
        Copy.YCount = YCount
        Copy.CreateGrid()
        For X As Integer = 0 To XCount - 1
            For Y As Integer = 0 To YCount - 1
                Copy.Cells(X, Y).Status = Cells(X, Y).Status
            Next
        Next
    End Function

    Public Sub Draw(ByVal g As Graphics)
        For X As Integer = 0 To XCount
            g.DrawLine(Pens.Black, X * CellSize, 0, X * CellSize, YCount * CellSize)
        Next
        For Y As Integer = 0 To YCount
            g.DrawLine(Pens.Black, 0, Y * CellSize, XCount * CellSize, Y * CellSize)
        Next
        For Each Cell As Cell In Cells
            Cell.Draw(g)
        Next
    End Sub

End Class
