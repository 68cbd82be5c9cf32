''' <summary>
''' The board's rules and the computers' choices, on boards laid out row by row.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub PutTurnsEveryDirectionOneStoneAtATime()
        ' White at (2,2) finds one black stone and then a white one in all eight directions, so it
        ' captures 8: the 8 laid white stones plus the placed one plus 8 make 17.
        Dim Grid As ReverseGrid = NewGrid("W.W.W", ".BBB.", "WB.BW", ".BBB.", "W.W.W")
        Dim Events As New List(Of String)
        AddHandler Grid.PutNew, Sub() Events.Add("PutNew")
        ' Each handler reads the count after its stone has turned, so the events count from 10 to
        ' 17 after PutNew.
        AddHandler Grid.Reversed, Sub() Events.Add("Reversed " & Grid.Count(CellStatus.White))
        Assert.True(Grid.Put(CellStatus.White, 2, 2))
        Assert.Equal(0, Grid.Count(CellStatus.Black))
        Assert.Equal(17, Grid.Count(CellStatus.White))
        Assert.Equal({"PutNew", "Reversed 10", "Reversed 11", "Reversed 12", "Reversed 13",
                      "Reversed 14", "Reversed 15", "Reversed 16", "Reversed 17"}, Events)
    End Sub

    <Fact>
    Public Sub IllegalPutChangesNothing()
        Dim Grid As ReverseGrid = NewGrid("..B.W", ".....", "B....", "B....")
        ' Either event would throw, so the False results also show that neither event fires.
        AddHandler Grid.PutNew, Sub() Throw New Exception("PutNew")
        AddHandler Grid.Reversed, Sub() Throw New Exception("Reversed")
        Assert.False(Grid.Put(CellStatus.White, 2, 0))      ' taken
        Assert.False(Grid.Put(CellStatus.White, 1, 0))      ' a gap after the black stone
        Assert.False(Grid.Put(CellStatus.White, 0, 1))      ' the black stones run to the edge
        Assert.False(Grid.Put(CellStatus.Black, 3, 0))      ' own stone or the edge beyond the white one
        Assert.Equal(3, Grid.Count(CellStatus.Black))
        Assert.Equal(16, Grid.Count(CellStatus.Nothing))
    End Sub

    <Fact>
    Public Sub CopyLeavesTheRealBoardAlone()
        Dim Grid As ReverseGrid = NewGrid("WB..")
        Dim Copy As ReverseGrid = Grid.Copy()
        Assert.True(Copy.Put(CellStatus.White, 2, 0))
        Assert.Equal(3, Copy.Count(CellStatus.White))
        Assert.Equal(CellStatus.Black, Grid(1, 0).Status)
        Assert.Equal(2, Grid.Count(CellStatus.Nothing))
    End Sub

    <Fact>
    Public Sub Computer3TakesACornerThenAvoidsOpeningOne()
        ' White's only moves are (3,2) and the corner (0,7), and Computer3 must take the corner.
        Dim Grid As ReverseGrid = NewGrid("........", "", "", "...B", "...W", "W", "B", "")
        Call New Computer3(Grid, CellStatus.White).Put()
        Assert.Equal(CellStatus.White, Grid(0, 7).Status)

        ' White can play (1,0) or (5,0), each turning one stone, but after (1,0) black at (0,0)
        ' would turn three and take the corner.
        Lay(Grid, "..BWB")
        Call New Computer3(Grid, CellStatus.White).Put()
        Assert.Equal(CellStatus.White, Grid(5, 0).Status)
        Assert.Equal(CellStatus.Nothing, Grid(1, 0).Status)

        ' Now (1,0) is white's only move, so Computer3 takes it even though it opens the corner.
        Lay(Grid, "..BWBW")
        Call New Computer3(Grid, CellStatus.White).Put()
        Assert.Equal(CellStatus.White, Grid(1, 0).Status)
    End Sub
End Class
