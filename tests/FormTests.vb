''' <summary>
''' The jobs of frmMain, each through a shown form. The board's pauses make them take seconds.
''' </summary>
Public Class FormTests
    ''' <summary>
    ''' Processes pending window messages so the shown form has settled before a test reads its
    ''' controls.
    ''' </summary>
    Private Shared Function Shown() As frmMain
        Dim Form As New frmMain
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>
    ''' Compares the stone-count labels as text, so callers pass the counts the labels should show.
    ''' </summary>
    Private Shared Sub AssertCounts(ByVal Form As frmMain, ByVal Black As String, ByVal White As String)
        Assert.Equal(Black, Find(Of Label)(Form, "lblBlackCount").Text)
        Assert.Equal(White, Find(Of Label)(Form, "lblWhiteCount").Text)
    End Sub

    ''' <summary>
    ''' The default board is 8 by 8, so Initialize centres on CX = CY = 4: white on (3,3) and (4,4),
    ''' black on (4,3) and (3,4), two of each.
    ''' </summary>
    <Fact>
    Public Sub StartShowsCentreStonesCountsAndArt()
        Using Form As frmMain = Shown()
            Dim Grid As ReverseGrid = GridOf(Form)
            Assert.Equal(8, Grid.XCount)
            Assert.Equal(CellStatus.White, Grid(3, 3).Status)
            Assert.Equal(CellStatus.White, Grid(4, 4).Status)
            Assert.Equal(CellStatus.Black, Grid(4, 3).Status)
            Assert.Equal(CellStatus.Black, Grid(3, 4).Status)
            AssertCounts(Form, "2", "2")
            Assert.NotNull(Find(Of PictureBox)(Form, "PictureBox2").Image)
            Assert.Equal(16, Form.Icon.Width)
        End Using
    End Sub

    ''' <summary>
    ''' Random scatters extra stones first, so a start must rebuild the opening: 64 squares less the
    ''' 4 centre stones leaves 60 empty.
    ''' </summary>
    <Fact>
    Public Sub FirstPlayerGetsResetBoardAndMovesFirst()
        Using Form As frmMain = Shown()
            Raise(Find(Of Button)(Form, "btnRandom"), "OnClick", EventArgs.Empty)
            Find(Of Button)(Form, "btnStartBlack").PerformClick()
            Assert.Equal(60, GridOf(Form).Count(CellStatus.Nothing))
            AssertCounts(Form, "2", "2")
            Assert.True(Find(Of Label)(Form, "lblBlackTurn").Visible)
            Assert.False(Find(Of Label)(Form, "lblWhiteTurn").Visible)
            Assert.True(Find(Of PictureBox)(Form, "PictureBox1").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Starting as white lets the computer open as black, and each opening move turns exactly one
    ''' white stone, so the counts become 4 to 1.
    ''' </summary>
    <Fact>
    Public Sub SecondPlayerWaitsForTheComputersFirstMove()
        Using Form As frmMain = Shown()
            Find(Of Button)(Form, "btnStartWhite").PerformClick()
            AssertCounts(Form, "4", "1")
            Assert.True(Find(Of Label)(Form, "lblWhiteTurn").Visible)
            Assert.True(Find(Of PictureBox)(Form, "PictureBox1").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' (3,3) holds white and (0,0) captures nothing, so both clicks are ignored. (3,2) then takes
    ''' (3,3) for 4 to 1, and the computer's reply turns one stone back, giving 3 and 3.
    ''' </summary>
    <Fact>
    Public Sub ClickPlaysOnlyLegalSquaresAndComputerReplies()
        Using Form As frmMain = Shown()
            Find(Of Button)(Form, "btnStartBlack").PerformClick()
            ClickSquare(Form, 3, 3)
            ClickSquare(Form, 0, 0)
            AssertCounts(Form, "2", "2")
            ClickSquare(Form, 3, 2)
            Assert.Equal(CellStatus.Black, GridOf(Form)(3, 2).Status)
            AssertCounts(Form, "3", "3")
            Assert.True(Find(Of Label)(Form, "lblBlackTurn").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' At 48 pixels a square, (60,60) lies in square (1,1) since 60 \ 48 = 1, and (110,60) in (2,1)
    ''' since 110 \ 48 = 2.
    ''' </summary>
    <Fact>
    Public Sub MouseMoveFocusesOneSquare()
        Using Form As frmMain = Shown()
            Dim Board As PictureBox = Find(Of PictureBox)(Form, "PictureBox1")
            Raise(Board, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 60, 60, 0))
            Assert.True(GridOf(Form)(1, 1).Focused)
            Raise(Board, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 110, 60, 0))
            Assert.False(GridOf(Form)(1, 1).Focused)
            Assert.True(GridOf(Form)(2, 1).Focused)
        End Using
    End Sub

    ''' <summary>
    ''' White has exactly two moves here: (3,2), which captures (3,3) through (3,4) and comes first
    ''' row by row, and the corner (0,7), which captures (0,6) through (0,5). Either adds one stone
    ''' to the four laid, making 5.
    ''' </summary>
    <Fact>
    Public Sub LevelOnePlaysRowOrderAndLevelTwoTakesACorner()
        For Each Level In {New With {.Name = "rdLevel1", .X = 3, .Y = 2}, New With {.Name = "rdLevel2", .X = 0, .Y = 7}}
            Using Form As frmMain = Shown()
                Find(Of RadioButton)(Form, Level.Name).Checked = True
                Find(Of Button)(Form, "btnStartBlack").PerformClick()
                Lay(GridOf(Form), "", "", "", "...B", "...W", "W", "B")
                Form.ChangeTurn()
                Assert.Equal(CellStatus.White, GridOf(Form)(Level.X, Level.Y).Status)
                Assert.Equal(5, GridOf(Form).Count(CellStatus.White) + GridOf(Form).Count(CellStatus.Black))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ComputerWithNoMovePassesBackToThePlayer()
        Using Form As frmMain = Shown()
            Find(Of Button)(Form, "btnStartBlack").PerformClick()
            ' White at (0,1) cannot flank black at (0,0), which has only the edge beyond it, so
            ' the computer passes, while black can still capture at (0,2).
            Lay(GridOf(Form), "B", "W")
            Form.ChangeTurn()
            Assert.Equal(1, GridOf(Form).Count(CellStatus.White))
            Assert.True(Find(Of Label)(Form, "lblBlackTurn").Visible)
            Assert.True(Find(Of PictureBox)(Form, "PictureBox1").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The player passes, the computer moves twice and takes the last black stone: one message.
    ''' </summary>
    <Fact>
    Public Sub GameEndsOnceWithTheWinnerAfterAPass()
        Using Form As frmMain = Shown()
            Find(Of Button)(Form, "btnStartBlack").PerformClick()
            ' Black cannot flank the white corner stone and passes; white captures (0,1) from
            ' (0,2), black again has no move, and white captures (0,3) from (0,4), leaving no
            ' black.
            Lay(GridOf(Form), "W", "B", "", "B")
            Assert.Equal({"黄の勝ちです！"}, Messages(AddressOf Form.ChangeTurn))
            Assert.Equal(0, GridOf(Form).Count(CellStatus.Black))
        End Using
    End Sub

    <Fact>
    Public Sub FullBoardNamesTheWinnerOrADraw()
        Using Form As frmMain = Shown()
            Dim B As String = "BBBBBBBB", W As String = "WWWWWWWW"
            ' The board is full, so ChangeTurn ends the game: 40 black to 24 white expects the
            ' black winner's text, and 32 to 32 the draw text.
            Lay(GridOf(Form), B, B, B, B, B, W, W, W)
            Assert.Equal({"青の勝ちです！"}, Messages(AddressOf Form.ChangeTurn))
            Lay(GridOf(Form), B, B, B, B, W, W, W, W)
            Assert.Equal({"引き分けです！！"}, Messages(AddressOf Form.ChangeTurn))
        End Using
    End Sub

    <Fact>
    Public Sub BoardSizeRebuildsTheBoard()
        Using Form As frmMain = Shown()
            ' The board stays 384 pixels square: 16 squares of 24 put (15,15) at 360. The centre
            ' becomes CX = CY = 8, and 256 - 4 leaves 252 empty.
            Find(Of RadioButton)(Form, "rd1616").Checked = True
            Dim Grid As ReverseGrid = GridOf(Form)
            Assert.Equal(16, Grid.YCount)
            Assert.Equal(New Rectangle(360, 360, 24, 24), Grid(15, 15).Rectangle)
            Assert.Equal(CellStatus.White, Grid(7, 7).Status)
            Assert.Equal(CellStatus.Black, Grid(8, 7).Status)
            Assert.Equal(252, Grid.Count(CellStatus.Nothing))
            ' Grid still refers to the object fetched earlier, so the form reuses one ReverseGrid
            ' and rebuilds its cells: (7,7) sits at 7 * 48 = 336 again.
            Find(Of RadioButton)(Form, "rd88").Checked = True
            Assert.Equal(New Rectangle(336, 336, 48, 48), Grid(7, 7).Rectangle)
            Assert.Equal(60, Grid.Count(CellStatus.Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub RandomScattersStonesAroundTheCentre()
        Using Form As frmMain = Shown()
            Find(Of RadioButton)(Form, "rd1616").Checked = True
            ' The 16 by 16 centre stones stay and more are added; the integer counts are converted
            ' to strings for AssertCounts.
            Raise(Find(Of Button)(Form, "btnRandom"), "OnClick", EventArgs.Empty)
            Dim Grid As ReverseGrid = GridOf(Form)
            Assert.Equal(CellStatus.White, Grid(8, 8).Status)
            Assert.Equal(CellStatus.Black, Grid(7, 8).Status)
            Assert.True(Grid.Count(CellStatus.Nothing) < 252)
            AssertCounts(Form, Grid.Count(CellStatus.Black), Grid.Count(CellStatus.White))
        End Using
    End Sub

    ''' <summary>
    ''' Starts the program as My.MyApplication does and clicks its 終了 button.
    ''' </summary>
    <Fact>
    Public Sub ExitButtonEndsTheProgram()
        Dim Exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe")
        ' Runs the built App.exe under mono as its own process, so its exit shows that the program
        ' ended.
        Using App As Process = Process.Start(New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False})
            Try
                Dim Button As String = Nothing
                ' Polls for up to 60 half-second rounds, listing the X windows through xdotool and
                ' keeping the one named 終了.
                For Attempt As Integer = 1 To 60
                    Threading.Thread.Sleep(500)
                    For Each Id As String In Run("xdotool", "search --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        If Run("xdotool", "getwindowname " & Id).Trim() = "終了" Then Button = Id
                    Next
                    If Button IsNot Nothing Then Exit For
                Next
                Run("xdotool", "mousemove --window " & Button & " 10 10 click 1")
                Assert.True(App.WaitForExit(10000))
            Finally
                ' Kills the program if the click did not end it.
                If Not App.HasExited Then App.Kill()
            End Try
        End Using
    End Sub
End Class
