''' <summary>
''' A reversi-style board game in Windows Forms, where a human plays one color against a computer
''' opponent on a grid drawn in PictureBox1. Start resets the grid and picks the computer's
''' strength, then hands control to ChangeTurn. ChangeTurn checks the end conditions, swaps the
''' turn, skips a side that has no legal move and, on the computer's turn, calls Computer.Put and
''' then calls itself again. A human click goes through Grid.Put and then into ChangeTurn. Grid's
''' PutNew and Reversed events refresh the board and the stone counts, pausing 500 ms each time so
''' every change is visible.
''' </summary>
Public Class frmMain
    Private WithEvents Grid As New ReverseGrid   '盤
    Private Computer As IComputer
    Private Turn As CellStatus = CellStatus.Black     '現在の手番
    ''' <summary>
    ''' The computer is always given the opposite of this color in rdLevel_CheckedChanged.
    ''' </summary>
    Private PlayerColor As CellStatus = CellStatus.Black     'プレイヤーの色
    '起動時の処理
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid.Initialize()                               '初期化
        lblBlackCount.Text = Grid.Count(CellStatus.Black)       '黒を数える
        lblWhiteCount.Text = Grid.Count(CellStatus.White)       '白を数える
        lblWhiteTurn.Visible = False
    End Sub
    '黒で開始ボタン
    Private Sub btnStartBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartBlack.Click
        Start(CellStatus.Black)
    End Sub
    '白で開始ボタン
    Private Sub btnStartWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartWhite.Click
        Start(CellStatus.White)
    End Sub
    Private Sub Start(ByVal PlayerColor As CellStatus)
        Grid.Initialize()                               '初期化
        Me.PlayerColor = PlayerColor
        'コンピュータの強さを設定
        rdLevel_CheckedChanged(Nothing, Nothing)
        lblBlackCount.Text = Grid.Count(CellStatus.Black)       '黒を数える
        lblWhiteCount.Text = Grid.Count(CellStatus.White)       '白を数える
        ' Set to White so that the swap inside ChangeTurn gives Black the first move whatever the
        ' player chose. If the player is White, the computer therefore moves at once.
        Turn = CellStatus.White
        ChangeTurn()
    End Sub
    '盤目の上にマウスが来たらフォーカスを設定する
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' CellFromPoint gives Nothing when the point is off the board, so nothing is focused.
        Dim Cell As Cell = Grid.CellFromPoint(e.X, e.Y)   'カーソル位置の盤目
        If IsNothing(Cell) = False Then
            Cell.Focus()                                '盤目にフォーカスを設定
            PictureBox1.Invalidate()                    '再描画
        End If
    End Sub
    'クリックイベント
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A Click event carries no coordinates, so the cursor's screen position is converted to
        ' PictureBox client coordinates.
        Dim Point As Point = PictureBox1.PointToClient(Cursor.Position)     'カーソル位置
        Dim Cell As Cell = Grid.CellFromPoint(Point.X, Point.Y)           'カーソル位置の盤目
        If IsNothing(Cell) Then
            Exit Sub
        End If
        'その位置に手番の石を置いて相手の石を反転
        If Grid.Put(Turn, Cell.Position.X, Cell.Position.Y) Then
            ' The turn passes only when Put reports a legal placement. A rejected click leaves the
            ' same side to move.
            ChangeTurn()
        End If
    End Sub
    '盤描画イベント
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Grid.Draw(e.Graphics)                           '盤描画
    End Sub
    '手番を変更する
    Sub ChangeTurn()
        PictureBox1.Invalidate()                        '再描画
        '空白の盤目がなくなったらゲーム終了
        If Grid.Count(CellStatus.Nothing) = 0 Then
            ' Board full: the side with more stones wins and equal counts are a draw. The messages
            ' call Black blue and White yellow.
            If Grid.Count(CellStatus.Black) > Grid.Count(CellStatus.White) Then
                MsgBox("青の勝ちです！")
            ElseIf Grid.Count(CellStatus.Black) < Grid.Count(CellStatus.White) Then
                MsgBox("黄の勝ちです！")
            Else
                MsgBox("引き分けです！！")
            End If
        ElseIf Grid.PuttableCount(CellStatus.Black) = 0 AndAlso Grid.PuttableCount(CellStatus.White) = 0 Then
            ' Neither side can move, so the game ends early and is scored by the same count
            ' comparison.
            If Grid.Count(CellStatus.Black) > Grid.Count(CellStatus.White) Then
                MsgBox("青の勝ちです！")
            ElseIf Grid.Count(CellStatus.Black) < Grid.Count(CellStatus.White) Then
                MsgBox("黄の勝ちです！")
            Else
                MsgBox("引き分けです！！")
            End If
            '片方の色がなくなったらゲーム終了
        ElseIf Grid.Count(CellStatus.Black) = 0 Then
            ' Black has no stones left.
            MsgBox("黄の勝ちです！")
        ElseIf Grid.Count(CellStatus.White) = 0 Then
            MsgBox("青の勝ちです！")
        Else                                            'ゲーム未決着
            '手番を交代
            If Turn = CellStatus.Black Then
                Turn = CellStatus.White
                lblBlackTurn.Visible = False
                lblWhiteTurn.Visible = True
            Else
                Turn = CellStatus.Black
                lblBlackTurn.Visible = True
                lblWhiteTurn.Visible = False
            End If
            '現在の手番でパスするかどうか
            If Grid.PuttableCount(Turn) = 0 Then
                'パスするしかない場合、そのまま手番を変えて自分自身を再帰呼び出し
                ChangeTurn()
                ' The recursive call has already swapped the turn back and handled it. Returning
                ' stops this frame from also acting for the side that passed. For example, if
                ' White has no move, the recursion makes Black move again.
                Return
            End If
            If Turn = PlayerColor Then
                ' On the player's turn the board is enabled and ChangeTurn returns to wait for a
                ' click.
                PictureBox1.Enabled = True
            Else
                PictureBox1.Enabled = False
                ' Clicks are blocked while the computer plays. DoEvents lets the pending repaint
                ' show before the pause.
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                Computer.Put()
                ' Computer turns chain through recursion until it is the player's turn or the game
                ' ends.
                ChangeTurn()
            End If
        End If
    End Sub
    Private Sub Grid_PutNew(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.PutNew
        ' A new stone is shown exactly like a flip.
        Grid_Reversed(sender, e)
    End Sub
    Private Sub Grid_Reversed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.Reversed
        PictureBox1.Invalidate()    '盤を再描画
        lblBlackCount.Text = Grid.Count(CellStatus.Black)                   '黒を数える
        lblWhiteCount.Text = Grid.Count(CellStatus.White)                  '白を数える
        ' The UI thread blocks for 500 ms on every Grid event, so placements and flips appear one
        ' at a time.
        Application.DoEvents()
        Threading.Thread.Sleep(500)
    End Sub
    Private Sub rdLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdLevel1.CheckedChanged, rdLevel2.CheckedChanged, rdLevel3.CheckedChanged
        ' Also called directly from Start. Changing the level mid-game replaces the opponent at
        ' once on the same grid.
        Dim ComputerColor As CellStatus
        If PlayerColor = CellStatus.Black Then
            ComputerColor = CellStatus.White
        Else
            ComputerColor = CellStatus.Black
        End If
        If rdLevel1.Checked Then
            Computer = New Computer1(Grid, ComputerColor)
        ElseIf rdLevel2.Checked Then
            Computer = New Computer2(Grid, ComputerColor)
        ElseIf rdLevel3.Checked Then
            Computer = New Computer3(Grid, ComputerColor)
        End If
    End Sub
    Private Sub rdCellSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd88.CheckedChanged, rd1616.CheckedChanged
        ' 8×48 and 16×24 both give a 384-pixel board. CreateGrid rebuilds the cells before
        ' Initialize resets them. Turn is not changed.
        If rd88.Checked Then
            Grid.CellSize = 48
            Grid.XCount = 8
            Grid.YCount = 8
        ElseIf rd1616.Checked Then
            Grid.CellSize = 24
            Grid.XCount = 16
            Grid.YCount = 16
        End If
        Grid.CreateGrid()
        Grid.Initialize()
        PictureBox1.Invalidate()
    End Sub

    Private Sub btnRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRandom.Click
        Dim Y As Integer
        Dim X As Integer
        Dim Threshold As Integer
        Dim Randomizer As Random
        ' Resets the board to its starting layout before scattering stones.
        Call rdCellSize_CheckedChanged(Nothing, Nothing)
        Threshold = 10
        Randomizer = New Random
        For Y = 0 To (Grid.YCount - 1)
            For X = 0 To Grid.XCount - 1
                If Grid.Cells(X, Y).Status = CellStatus.Nothing Then
                    ' Next(1, 200) returns 1 to 199, so a value below 10 gives 9 chances in 199
                    ' (about 4.5%) for Black. Otherwise a second draw gives White with the same
                    ' odds, about 4.3% overall. Occupied cells are left as they are.
                    If Randomizer.Next(1, 200) < Threshold Then
                        Grid.Cells(X, Y).Status = CellStatus.Black
                    Else
                        If Randomizer.Next(1, 200) < Threshold Then
                            Grid.Cells(X, Y).Status = CellStatus.White
                        End If
                    End If
                End If

            Next
        Next
        lblBlackCount.Text = Grid.Count(CellStatus.Black)       '黒を数える
        lblWhiteCount.Text = Grid.Count(CellStatus.White)       '白を数える
    End Sub

    Private Sub lblBlackTurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBlackTurn.Click

    End Sub

    ''' <summary>
    ''' End stops the process immediately, without the normal form closing sequence.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub
End Class
