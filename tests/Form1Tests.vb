''' <summary>
''' Plays a real Form1 as the program does: the form is shown and painted, and the controls' own
''' mouse events run its handlers. Private fields pin the deal and prepare or read the board.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Reaches both private and public instance members, so the tests can read Form1's fields and
    ''' fetch its controls as properties.
    ''' </summary>
    Const Flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Shows the form and pumps its messages, at most 100 times with 10 ms pauses, until element 19
    ''' of totalbrick reads 9; the form is returned even if that never happens.
    ''' </summary>
    Private Shared Function Start() As Form1
        ' The pointer is kept off the form, so that only the tests' own events reach it.
        Cursor.Position = Point.Empty
        Dim f As New Form1()
        f.Show()
        For n = 1 To 100
            Application.DoEvents()
            ' The field comes back as Object, so this index is resolved late, at run time.
            If Field(f, "totalbrick")(19) = 9 Then Exit For
            Threading.Thread.Sleep(10)
        Next
        Return f
    End Function

    Private Shared Function Field(f As Form1, name As String) As Object
        ' A misspelt name makes GetField return Nothing, and the call then throws instead of
        ' reading a default.
        Return GetType(Form1).GetField(name, Flags).GetValue(f)
    End Function

    Private Shared Sub SetField(f As Form1, name As String, value As Object)
        GetType(Form1).GetField(name, Flags).SetValue(f, value)
    End Sub

    Private Shared Function Ctl(f As Form1, name As String) As Object
        Return GetType(Form1).GetProperty(name, Flags).GetValue(f)
    End Function

    Private Shared Sub Mouse(c As Control, evt As String)
        ' Calls the protected OnMouseDown, OnMouseMove or OnMouseUp, which raise the control's
        ' event so Form1's own handlers run; the arguments carry a left click at (0, 0).
        GetType(Control).GetMethod("OnMouse" & evt, Flags).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    Private Shared Sub MoveOverBoard(f As Form1)
        Mouse(Ctl(f, "PictureBox1"), "Move")
    End Sub

    ''' <summary>Presses on slot 3, 4 or 5, pins its shape, moves its box to (x, y) on the board and releases it.</summary>
    Private Shared Sub Drop(f As Form1, slot As Integer, shape As Integer, x As Integer, y As Integer)
        ' The shape is pinned before the press so the handlers see it, and the box is placed
        ' between press and release so the release handler reads that location.
        SetField(f, "pic" & slot & "no", shape)
        Dim box As Control = Ctl(f, "PictureBox" & slot)
        Mouse(box, "Down")
        box.Location = New Point(x, y)
        Mouse(box, "Up")
    End Sub

    ''' <summary>The filled cells of brickwall as "x,y" pairs.</summary>
    Private Shared Function Cells(f As Form1) As String
        ' Only indices 1 to 10 are read, and pairs come out x-major, which fixes the order of the
        ' expected strings.
        Dim wall As Integer(,) = Field(f, "brickwall")
        Dim found As New List(Of String)
        For x = 1 To 10
            For y = 1 To 10
                If wall(x, y) > 0 Then found.Add(x & "," & y)
            Next
        Next
        Return String.Join(" ", found)
    End Function

    <Fact>
    Public Sub MoveOverBoardDealsThreeShapesOnlyWhenNoneAreLeft()
        Using f = Start()
            MoveOverBoard(f)
            Dim images As New List(Of Object)
            For Each slot In {3, 4, 5}
                Dim shape As Integer = Field(f, "pic" & slot & "no")
                Assert.InRange(shape, 1, 19)
                ' The box shows the very bitmap for the dealt number, not a copy.
                Assert.Same(Field(f, "bmp")(shape), Ctl(f, "PictureBox" & slot).Image)
                images.Add(Ctl(f, "PictureBox" & slot).Image)
            Next
            MoveOverBoard(f)
            ' The second move deals nothing, since all three shapes are still unplaced.
            Assert.Equal(images, {Ctl(f, "PictureBox3").Image, Ctl(f, "PictureBox4").Image, Ctl(f, "PictureBox5").Image})
        End Using
    End Sub

    <Fact>
    Public Sub DropOnFreeCellsFillsThemScoresAndMovesTheBoxAside()
        Using f = Start()
            MoveOverBoard(f)
            ' While dragged, the box keeps 270 left of and 100 above the pointer on the board.
            Dim box As Control = Ctl(f, "PictureBox4")
            Mouse(box, "Down")
            ' The pointer at board point (400, 300) should put the box at 400 − 270 = 130 and 300
            ' − 100 = 200.
            Cursor.Position = Ctl(f, "PictureBox1").PointToScreen(New Point(400, 300))
            Mouse(box, "Move")
            ' Moving the pointer back to the corner keeps it from feeding the form stray input in
            ' later steps.
            Cursor.Position = Point.Empty
            Assert.Equal(New Point(130, 200), box.Location)
            ' Cells are 60 px wide, so (120, 120) gives 120 / 60 + 1 = 3 in each direction; shape
            ' 14 covers 3,3 to 4,4, which scores 4.
            Drop(f, 4, 14, 120, 120)
            ' A repaint of the window keeps the game.
            Dim board = Ctl(f, "PictureBox1").Image
            f.Refresh()
            Assert.Same(board, Ctl(f, "PictureBox1").Image)
            Assert.Equal("3,3 3,4 4,3 4,4", Cells(f))
            Assert.Equal("score = 4", Ctl(f, "TextBox1").Text)
            ' Each placed box is parked at x = 1400: slot 4 at y 10, slot 5 at 220 and slot 3 at
            ' 410.
            Assert.Equal(New Point(1400, 10), Ctl(f, "PictureBox4").Location)
            Drop(f, 5, 11, 0, 0)
            Assert.Equal("1,1 1,2 3,3 3,4 4,3 4,4", Cells(f))
            Assert.Equal("score = 6", Ctl(f, "TextBox1").Text)
            Assert.Equal(New Point(1400, 220), Ctl(f, "PictureBox5").Location)
            ' (540, 540) maps to 10,10, the last cell, and the single cell of shape 9 adds 1.
            Drop(f, 3, 9, 540, 540)
            Assert.Equal("1,1 1,2 3,3 3,4 4,3 4,4 10,10", Cells(f))
            Assert.Equal("score = 7", Ctl(f, "TextBox1").Text)
            Assert.Equal(New Point(1400, 410), Ctl(f, "PictureBox3").Location)
            Assert.Equal("", Ctl(f, "TextBox2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DropPastTheEdgeOrOnAFilledCellSendsTheBoxBack()
        Using f = Start()
            MoveOverBoard(f)
            Field(f, "brickwall")(5, 5) = 1
            Drop(f, 4, 17, 420, 0)
            ' A rejected box returns to its slot's home position: (630, 0) for slot 4, (860, 420)
            ' for slot 3 and (745, 220) for slot 5.
            Assert.Equal(New Point(630, 0), Ctl(f, "PictureBox4").Location)
            Drop(f, 3, 9, -50, 0)
            Assert.Equal(New Point(860, 420), Ctl(f, "PictureBox3").Location)
            ' At (240, 240) shape 14 would cover 5,5, which is already filled.
            Drop(f, 5, 14, 240, 240)
            Assert.Equal(New Point(745, 220), Ctl(f, "PictureBox5").Location)
            Assert.Equal("5,5", Cells(f))
            Assert.Equal("", Ctl(f, "TextBox1").Text)
            ' No placement took effect, so all 3 shapes are still left.
            Assert.Equal(3, Field(f, "brickleft"))
        End Using
    End Sub

    <Fact>
    Public Sub FillingARowAndAColumnClearsBoth()
        Using f = Start()
            MoveOverBoard(f)
            Dim wall As Integer(,) = Field(f, "brickwall")
            For n = 1 To 9
                wall(10, n) = 1
                wall(n, 10) = 1
            Next
            ' Cell 5,5 stays outside the full row and column and must survive the clearing.
            wall(5, 5) = 1
            ' A single cell at 10,10 completes both column x = 10 and row y = 10, and every one of
            ' their cells is emptied.
            Drop(f, 4, 9, 540, 540)
            Assert.Equal("5,5", Cells(f))
            Assert.Equal("score = 31", Ctl(f, "TextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GameIsOverWhenNoRemainingShapeFits()
        Using f = Start()
            MoveOverBoard(f)
            Dim wall As Integer(,) = Field(f, "brickwall")
            For x = 1 To 10
                For y = 1 To 10
                    ' This gives a checkerboard where cells with an even x + y are filled, so 1,1
                    ' is full and 1,2 is empty.
                    wall(x, y) = (x + y + 1) Mod 2
                Next
            Next
            SetField(f, "pic3no", 19)
            SetField(f, "pic5no", 17)
            ' The single cell fits every hole, but it is placed (0) when the check runs.
            Drop(f, 4, 9, 0, 60)
            Assert.Equal("Game Over  !!!!!!", Ctl(f, "TextBox2").Text)
            Assert.Equal("High score = 1", Ctl(f, "TextBox3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub MoveAfterGameOverStartsANewGame()
        Using f = Start()
            MoveOverBoard(f)
            ' This fills cell 2,3 and scores, so the reset below has something to clear.
            Drop(f, 4, 9, 60, 120)
            SetField(f, "gover", True)
            MoveOverBoard(f)
            Assert.Equal("", Cells(f))
            Assert.Equal(0, Field(f, "score"))
            Assert.False(Field(f, "gover"))
            Assert.Equal(3, Field(f, "brickleft"))
            Assert.InRange(CInt(Field(f, "pic4no")), 1, 19)
        End Using
    End Sub

    <Fact>
    Public Sub MoveAfterTheLastShapeIsPlacedDealsThreeMore()
        Using f = Start()
            MoveOverBoard(f)
            ' Three single cells go to 1,1, 2,1 and 3,1, using up every dealt shape.
            Drop(f, 3, 9, 0, 0)
            Drop(f, 5, 9, 60, 0)
            Drop(f, 4, 9, 120, 0)
            Assert.Equal("", Ctl(f, "TextBox2").Text)
            ' On a full board none of the three dealt fits, so the game is over.
            Dim wall As Integer(,) = Field(f, "brickwall")
            For x = 1 To 10
                For y = 1 To 10
                    wall(x, y) = 1
                Next
            Next
            ' This move both deals three new shapes and finds that none of them fits.
            MoveOverBoard(f)
            Assert.Equal("Game Over  !!!!!!", Ctl(f, "TextBox2").Text)
            Assert.Equal(3, Field(f, "brickleft"))
            For Each slot In {3, 4, 5}
                Assert.InRange(CInt(Field(f, "pic" & slot & "no")), 1, 19)
            Next
            Assert.Equal(New Point(630, 0), Ctl(f, "PictureBox4").Location)
        End Using
    End Sub
End Class
