Imports System.Reflection

''' <summary>
''' Reaches frmMain's board and raises its controls' events the way a user's action does.
''' </summary>
Module Helpers
    Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Function Find(Of T As Control)(ByVal Form As Form, ByVal Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    Function GridOf(ByVal Form As frmMain) As ReverseGrid
        Return CType(GetType(frmMain).GetField("_Grid", Hidden).GetValue(Form), ReverseGrid)
    End Function

    ''' <summary>Calls a control's protected OnClick or OnMouseMove, as a click or a move does.</summary>
    Sub Raise(ByVal Control As Control, ByVal Name As String, ByVal e As EventArgs)
        Control.GetType().GetMethod(Name, Hidden).Invoke(Control, {e})
    End Sub

    ''' <summary>Puts the cursor on square (X, Y) and clicks the board.</summary>
    Sub ClickSquare(ByVal Form As frmMain, ByVal X As Integer, ByVal Y As Integer)
        Dim Board As PictureBox = Find(Of PictureBox)(Form, "PictureBox1")
        Dim Size As Integer = GridOf(Form).CellSize
        Cursor.Position = Board.PointToScreen(New Point(X * Size + Size \ 2, Y * Size + Size \ 2))
        Raise(Board, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Empties the board, then lays the rows from the top: B black, W white, any other empty.</summary>
    Sub Lay(ByVal Grid As ReverseGrid, ByVal ParamArray Rows() As String)
        For Each Cell As Cell In Grid.Cells
            Cell.Status = CellStatus.Nothing
        Next
        For Y As Integer = 0 To Rows.Length - 1
            For X As Integer = 0 To Rows(Y).Length - 1
                If Rows(Y)(X) = "B"c Then Grid(X, Y).Status = CellStatus.Black
                If Rows(Y)(X) = "W"c Then Grid(X, Y).Status = CellStatus.White
            Next
        Next
    End Sub

    Function NewGrid(ByVal ParamArray Rows() As String) As ReverseGrid
        Dim Grid As New ReverseGrid With {.CellSize = 48, .XCount = Rows(0).Length, .YCount = Rows.Length}
        Grid.CreateGrid()
        Lay(Grid, Rows)
        Return Grid
    End Function

    ''' <summary>Runs Action, closing each message box it shows, and returns their texts.</summary>
    Function Messages(ByVal Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick,
            Sub()
                For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Box.GetType().Name = "MessageBoxForm" Then
                        Texts.Add(Box.GetType().GetField("msgbox_text", Hidden).GetValue(Box))
                        Box.Close()
                    End If
                Next
            End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Stop()
        End Try
        Return Texts
    End Function

    ''' <summary>Runs a program and returns what it printed.</summary>
    Function Run(ByVal Program As String, ByVal Arguments As String) As String
        Dim Info As New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using P As Process = Process.Start(Info)
            Run = P.StandardOutput.ReadToEnd()
            P.WaitForExit()
        End Using
    End Function
End Module
