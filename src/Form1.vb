''' <summary>
''' The whole game lives in this form. PictureBox1 is the board, PictureBox3, 4 and 5 are the three
''' draggable shape slots, and TextBox1 to 3 show the score, the game-over text and the high score.
''' </summary>
Public Class Form1
    Dim x3 As Integer
    Dim y3 As Integer
    Dim x4 As Integer
    Dim y4 As Integer
    Dim x5 As Integer
    Dim y5 As Integer
    Dim upx As Integer
    Dim upy As Integer
    Dim score As Integer
    Dim hscore As Integer
    Dim mx5, my5, stx5, sty5 As Object
    Dim mx4, my4, stx4, sty4 As Object
    Dim mx3, my3, stx3, sty3 As Object
    ''' <summary>
    ''' These are shared loop counters used by check_posi, linecancel and gameover, so none of these
    ''' may be called from inside another's loop.
    ''' </summary>
    Dim i, j, k As Object
    Dim rowx, coly, cxlx, cxly As Object
    ''' <summary>
    ''' Full-line flags, set and cleared within linecancel.
    ''' </summary>
    Dim cxlrow(10), cxlcol(10) As Boolean
    Dim px As Integer
    Dim py As Integer
    Dim m, n As Integer
    Dim movingx As Integer
    Dim movingy As Integer
    Dim md5 As Boolean
    Dim md4 As Boolean
    Dim md3 As Boolean
    Dim sqrOK, box4click, compen3, compen4, compen5, gover As Boolean
    Dim countn As Integer
    Dim brickleft As Integer
    Dim picno As Integer
    Dim pic4no As Integer
    Dim pic5no As Integer
    Dim pic3no As Integer
    Dim started As Boolean = False
    Dim lineNdel As Integer
    ''' <summary>
    ''' brickwall(rowx, coly) is 1 for a filled cell and 0 for an empty one. Only indices 1 to 10
    ''' are used.
    ''' </summary>
    Dim brickwall(10, 10), totalbrick(20) As Integer
    Dim brickstyle(20, 9, 2) As Integer
    Dim bmp(20) As Bitmap
    Dim trate As Object
    Dim bmp3 As Bitmap
    Dim bmp4 As Bitmap
    Dim bmp5 As Bitmap
    Dim bmp1 As Bitmap
    Dim bmp7 As Bitmap
    Dim bmp8 As Bitmap
    Dim bmp6 As Bitmap

    ''' <summary>
    ''' Fills the shape tables that every drop and the game-over check read, and shows the empty
    ''' board image. This runs on the first paint only, as a later repaint would wipe the game.
    ''' </summary>
    Private Sub Form1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If bmp6 IsNot Nothing Then Exit Sub
        PictureBox1.Location = New Point(220, 30)

        bmp1 = My.Resources.brick101
        bmp7 = My.Resources.brickrow10
        bmp8 = My.Resources.brickcol10
        bmp6 = bmp1

        PictureBox1.Image = bmp1


        ' This is the number of cells in each shape, which is also the score for placing it. Index
        ' 0 is unused.
        totalbrick(1) = 3
        totalbrick(2) = 3
        totalbrick(3) = 3
        totalbrick(4) = 3
        totalbrick(5) = 5
        totalbrick(6) = 5
        totalbrick(7) = 5
        totalbrick(8) = 5
        totalbrick(9) = 1
        totalbrick(10) = 2
        totalbrick(11) = 2
        totalbrick(12) = 3
        totalbrick(13) = 3
        totalbrick(14) = 4
        totalbrick(15) = 4
        totalbrick(16) = 4
        totalbrick(17) = 5
        totalbrick(18) = 5
        totalbrick(19) = 9

        ' brickstyle(shape, cell, 1) is the cell's offset added to rowx, and brickstyle(shape,
        ' cell, 2) its offset added to coly. Offsets run 0 to 4. For example, shape 1 covers
        ' (1,0), (1,1) and (0,1). Cell numbers run 1 to totalbrick(shape).
        brickstyle(1, 1, 1) = 1
        brickstyle(1, 1, 2) = 0
        brickstyle(1, 2, 1) = 1
        brickstyle(1, 2, 2) = 1
        brickstyle(1, 3, 1) = 0
        brickstyle(1, 3, 2) = 1

        brickstyle(2, 1, 1) = 0
        brickstyle(2, 1, 2) = 0
        brickstyle(2, 2, 1) = 1
        brickstyle(2, 2, 2) = 1
        brickstyle(2, 3, 1) = 0
        brickstyle(2, 3, 2) = 1

        brickstyle(3, 1, 1) = 0
        brickstyle(3, 1, 2) = 0
        brickstyle(3, 2, 1) = 1
        brickstyle(3, 2, 2) = 0
        brickstyle(3, 3, 1) = 0
        brickstyle(3, 3, 2) = 1

        brickstyle(4, 1, 1) = 0
        brickstyle(4, 1, 2) = 0
        brickstyle(4, 2, 1) = 1
        brickstyle(4, 2, 2) = 0
        brickstyle(4, 3, 1) = 1
        brickstyle(4, 3, 2) = 1

        brickstyle(5, 1, 1) = 2
        brickstyle(5, 1, 2) = 0
        brickstyle(5, 2, 1) = 2
        brickstyle(5, 2, 2) = 1
        brickstyle(5, 3, 1) = 2
        brickstyle(5, 3, 2) = 2
        brickstyle(5, 4, 1) = 1
        brickstyle(5, 4, 2) = 2
        brickstyle(5, 5, 1) = 0
        brickstyle(5, 5, 2) = 2

        brickstyle(6, 1, 1) = 0
        brickstyle(6, 1, 2) = 0
        brickstyle(6, 2, 1) = 0
        brickstyle(6, 2, 2) = 1
        brickstyle(6, 3, 1) = 0
        brickstyle(6, 3, 2) = 2
        brickstyle(6, 4, 1) = 1
        brickstyle(6, 4, 2) = 2
        brickstyle(6, 5, 1) = 2
        brickstyle(6, 5, 2) = 2

        brickstyle(7, 1, 1) = 0
        brickstyle(7, 1, 2) = 0
        brickstyle(7, 2, 1) = 1
        brickstyle(7, 2, 2) = 0
        brickstyle(7, 3, 1) = 2
        brickstyle(7, 3, 2) = 0
        brickstyle(7, 4, 1) = 0
        brickstyle(7, 4, 2) = 1
        brickstyle(7, 5, 1) = 0
        brickstyle(7, 5, 2) = 2

        brickstyle(8, 1, 1) = 0
        brickstyle(8, 1, 2) = 0
        brickstyle(8, 2, 1) = 1
        brickstyle(8, 2, 2) = 0
        brickstyle(8, 3, 1) = 2
        brickstyle(8, 3, 2) = 0
        brickstyle(8, 4, 1) = 2
        brickstyle(8, 4, 2) = 1
        brickstyle(8, 5, 1) = 2
        brickstyle(8, 5, 2) = 2

        brickstyle(9, 1, 1) = 0
        brickstyle(9, 1, 2) = 0

        brickstyle(10, 1, 1) = 0
        brickstyle(10, 1, 2) = 0
        brickstyle(10, 2, 1) = 1
        brickstyle(10, 2, 2) = 0

        brickstyle(11, 1, 1) = 0
        brickstyle(11, 1, 2) = 0
        brickstyle(11, 2, 1) = 0
        brickstyle(11, 2, 2) = 1

        brickstyle(12, 1, 1) = 0
        brickstyle(12, 1, 2) = 0
        brickstyle(12, 2, 1) = 1
        brickstyle(12, 2, 2) = 0
        brickstyle(12, 3, 1) = 2
        brickstyle(12, 3, 2) = 0

        brickstyle(13, 1, 1) = 0
        brickstyle(13, 1, 2) = 0
        brickstyle(13, 2, 1) = 0
        brickstyle(13, 2, 2) = 1
        brickstyle(13, 3, 1) = 0
        brickstyle(13, 3, 2) = 2

        brickstyle(14, 1, 1) = 0
        brickstyle(14, 1, 2) = 0
        brickstyle(14, 2, 1) = 1
        brickstyle(14, 2, 2) = 0
        brickstyle(14, 3, 1) = 0
        brickstyle(14, 3, 2) = 1
        brickstyle(14, 4, 1) = 1
        brickstyle(14, 4, 2) = 1

        brickstyle(15, 1, 1) = 0
        brickstyle(15, 1, 2) = 0
        brickstyle(15, 2, 1) = 1
        brickstyle(15, 2, 2) = 0
        brickstyle(15, 3, 1) = 2
        brickstyle(15, 3, 2) = 0
        brickstyle(15, 4, 1) = 3
        brickstyle(15, 4, 2) = 0

        brickstyle(16, 1, 1) = 0
        brickstyle(16, 1, 2) = 0
        brickstyle(16, 2, 1) = 0
        brickstyle(16, 2, 2) = 1
        brickstyle(16, 3, 1) = 0
        brickstyle(16, 3, 2) = 2
        brickstyle(16, 4, 1) = 0
        brickstyle(16, 4, 2) = 3

        brickstyle(17, 1, 1) = 0
        brickstyle(17, 1, 2) = 0
        brickstyle(17, 2, 1) = 1
        brickstyle(17, 2, 2) = 0
        brickstyle(17, 3, 1) = 2
        brickstyle(17, 3, 2) = 0
        brickstyle(17, 4, 1) = 3
        brickstyle(17, 4, 2) = 0
        brickstyle(17, 5, 1) = 4
        brickstyle(17, 5, 2) = 0

        brickstyle(18, 1, 1) = 0
        brickstyle(18, 1, 2) = 0
        brickstyle(18, 2, 1) = 0
        brickstyle(18, 2, 2) = 1
        brickstyle(18, 3, 1) = 0
        brickstyle(18, 3, 2) = 2
        brickstyle(18, 4, 1) = 0
        brickstyle(18, 4, 2) = 3
        brickstyle(18, 5, 1) = 0
        brickstyle(18, 5, 2) = 4

        brickstyle(19, 1, 1) = 0
        brickstyle(19, 1, 2) = 0
        brickstyle(19, 2, 1) = 1
        brickstyle(19, 2, 2) = 0
        brickstyle(19, 3, 1) = 2
        brickstyle(19, 3, 2) = 0
        brickstyle(19, 4, 1) = 0
        brickstyle(19, 4, 2) = 1
        brickstyle(19, 5, 1) = 1
        brickstyle(19, 5, 2) = 1
        brickstyle(19, 6, 1) = 2
        brickstyle(19, 6, 2) = 1
        brickstyle(19, 7, 1) = 0
        brickstyle(19, 7, 2) = 2
        brickstyle(19, 8, 1) = 1
        brickstyle(19, 8, 2) = 2
        brickstyle(19, 9, 1) = 2
        brickstyle(19, 9, 2) = 2
        For i = 1 To 10
            For j = 1 To 10
                brickwall(i, j) = 0
            Next
        Next

    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        bmp(1) = My.Resources.brick1
        bmp(2) = My.Resources.brick2
        bmp(3) = My.Resources.brick3
        bmp(4) = My.Resources.brick4
        bmp(5) = My.Resources.brick5
        bmp(6) = My.Resources.brick6
        bmp(7) = My.Resources.brick7
        bmp(8) = My.Resources.brick8
        bmp(9) = My.Resources.brick9
        bmp(10) = My.Resources.brick10
        bmp(11) = My.Resources.brick11
        bmp(12) = My.Resources.brick12
        bmp(13) = My.Resources.brick13
        bmp(14) = My.Resources.brick14
        bmp(15) = My.Resources.brick15
        bmp(16) = My.Resources.brick16
        bmp(17) = My.Resources.brick17
        bmp(18) = My.Resources.brick18
        bmp(19) = My.Resources.brick19

        ' After game over, the next move over the board starts a new game. Board, score and
        ' brickleft are reset, and brickleft 0 makes the deal below run in this same call.
        If gover Then
            gover = False
            brickleft = 0
            score = 0
            PictureBox5.Image = My.Resources.brick101
            bmp1 = PictureBox5.Image
            bmp6 = bmp1
            PictureBox1.Image = bmp1
            For i = 1 To 10
                For j = 1 To 10
                    brickwall(i, j) = 0
                Next
            Next

        End If

        ' A new set of three is dealt only after all three are placed. check_posi counts brickleft
        ' down.
        If brickleft < 1 Then
            x3 = 860
            y3 = 440
            x4 = 630
            y4 = 0
            x5 = 745
            y5 = 220
            ' The first deal uses its own slot positions, and later deals use the ones above.
            If started = False Then
                started = True
                x3 = 1080
                y3 = 445
                x4 = 850
                y4 = 30
                x5 = 965
                y5 = 250
            End If

            Randomize()
            ' Rnd is in [0, 1), so each value is 1 to 19, the shape numbers filled in totalbrick,
            ' brickstyle and bmp.
            pic4no = Int(Rnd() * 19) + 1
            pic5no = Int(Rnd() * 19) + 1
            pic3no = Int(Rnd() * 19) + 1

            brickleft = 3
            started = True
            ' Black is made transparent so only the shape's bricks show over the board, both while
            ' dragged and once drawn onto it.
            bmp(pic5no).MakeTransparent(Color.Black)
            PictureBox5.Image = bmp(pic5no)
            bmp(pic4no).MakeTransparent(Color.Black)
            PictureBox4.Image = bmp(pic4no)

            bmp(pic3no).MakeTransparent(Color.Black)
            PictureBox3.Image = bmp(pic3no)


            PictureBox4.Location = New Point(x4, y4)
            PictureBox5.Location = New Point(x5, y5)
            PictureBox3.Location = New Point(x3, y3)
            gameover()
            If gover = True Then
                TextBox2.Text = "Game Over  !!!!!!"
                If score > hscore Then hscore = score
                TextBox3.Text = "High score = " & hscore
            End If

        End If

    End Sub

    Private Sub PictureBox4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp


        Dim memg As Graphics = Graphics.FromImage(bmp6)
        md4 = False
        Cursor = Cursors.Arrow
        bmp4 = PictureBox4.Image
        bmp4.MakeTransparent(Color.Black)
        upx = PictureBox4.Location.X
        upy = PictureBox4.Location.Y

        ' Snaps the box's top-left corner, measured from PictureBox1, to a 60-pixel cell, moving
        ' on to the next cell once within 20 pixels of it. For example, upx 100 gives Int(120 /
        ' 60) + 1 = 3. Int floors, so upx below -20 gives 0 and is rejected below.
        rowx = Int((upx + 20) / 60) + 1
        coly = Int((upy + 20) / 60) + 1
        If rowx > 0 And rowx < 11 And coly > 0 And coly < 11 Then
            picno = pic4no

            check_posi()
            If sqrOK Then
                px = rowx * 60 - 60
                py = coly * 60 - 60

                PictureBox4.Location = New Point(1400, 10)
                ' The shape is drawn under a 0.66 scale, so the cell position is divided by the
                ' same factor to land on the cell after ScaleTransform. For example, rowx 3 gives
                ' px 120, 120 / 0.66 floors to 181, plus 1 is 182, which is drawn at about 120.1.
                trate = 0.66
                px = Int(px / trate) + 1
                py = Int(py / trate) + 1

                ' The same transform also draws the shape image at 66 percent of its size.
                memg.ScaleTransform(trate, trate)
                memg.DrawImage(bmp4, px, py)

                PictureBox1.Image = bmp6
                score = score + totalbrick(pic4no)
                TextBox1.Text = "score = " & score


                ' linecancel reads rowx, coly and picno as check_posi left them, so it must run
                ' before they change.
                linecancel()
                picno = pic4no
                ' 0 marks this slot as placed so gameover skips it.
                pic4no = 0
                gameover()
                If gover = True Then
                    TextBox2.Text = "Game Over  !!!!!!"
                    If score > hscore Then hscore = score
                    TextBox3.Text = "High score = " & hscore
                End If

            Else
                PictureBox4.Location = New Point(630, 0)
            End If
        Else
            PictureBox4.Location = New Point(630, 0)
        End If
        memg.Dispose()

    End Sub
    Private Sub PictureBox4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown

        PictureBox4.BackColor = Color.Transparent
        ' Once parented to PictureBox1, Location is measured from the board's corner, which the
        ' drop snapping relies on.
        PictureBox4.Parent = PictureBox1
        mx4 = Cursor.Position.X
        my4 = Cursor.Position.Y
        md4 = True
        x4 = PictureBox4.Location.X
        y4 = PictureBox4.Location.Y
        stx4 = Cursor.Position.X
        sty4 = Cursor.Position.Y
        Cursor = Cursors.Hand


    End Sub
    Private Sub PictureBox4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        ' md4 is True only between MouseDown and MouseUp on this box, so plain hovering does not
        ' move it.
        If md4 = False Then Return
        mx4 = PictureBox1.PointToClient(Cursor.Position).X
        my4 = PictureBox1.PointToClient(Cursor.Position).Y

        ' The pointer is measured from the board's corner. The clamped pointer is written back
        ' below, so it cannot leave this range while dragging. The box sits 270 pixels left of it
        ' and 100 above it.
        If mx4 < 230 Then mx4 = 230
        If mx4 > 880 Then mx4 = 880
        If my4 < 50 Then my4 = 50
        If my4 > 670 Then my4 = 670

        PictureBox4.Location = New Point(mx4 - 270, my4 - 100)
        If PictureBox1.PointToScreen(New Point(mx4, my4)) <> Cursor.Position Then Cursor.Position = PictureBox1.PointToScreen(New Point(mx4, my4))

    End Sub

    Private Sub PictureBox5_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        md5 = False
        Cursor = Cursors.Arrow
        Dim memg As Graphics = Graphics.FromImage(bmp6)
        bmp5 = PictureBox5.Image

        bmp5.MakeTransparent(Color.Black)
        upx = PictureBox5.Location.X
        upy = PictureBox5.Location.Y

        rowx = Int((upx + 20) / 60) + 1
        coly = Int((upy + 20) / 60) + 1
        If rowx > 0 And rowx < 11 And coly > 0 And coly < 11 Then
            picno = pic5no
            check_posi()
            If sqrOK Then

                px = rowx * 60 - 60
                py = coly * 60 - 60

                PictureBox5.Location = New Point(1400, 220)
                trate = 0.66
                px = Int(px / trate) + 1
                py = Int(py / trate) + 1
                memg.ScaleTransform(trate, trate)
                memg.DrawImage(bmp5, px, py)


                PictureBox1.Image = bmp6
                score = score + totalbrick(pic5no)
                TextBox1.Text = "score = " & score

                linecancel()
                picno = pic5no
                pic5no = 0
                gameover()
                If gover = True Then
                    TextBox2.Text = "Game Over  !!!!!!"
                    If score > hscore Then hscore = score
                    TextBox3.Text = "High score = " & hscore
                End If

            Else
                PictureBox5.Location = New Point(745, 220)
            End If
        Else
            PictureBox5.Location = New Point(745, 220)
        End If
        memg.Dispose()

    End Sub

    Private Sub PictureBox5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown

        PictureBox5.BackColor = Color.Transparent
        PictureBox5.Parent = PictureBox1
        md5 = True
        PictureBox5.Location = New Point(745, 220)
        x5 = PictureBox5.Location.X
        y5 = PictureBox5.Location.Y
        stx5 = Windows.Forms.Cursor.Position.X
        sty5 = Windows.Forms.Cursor.Position.Y
        Cursor = Cursors.Hand

    End Sub
    Private Sub PictureBox5_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If md5 = False Then Return
        mx5 = PictureBox1.PointToClient(Cursor.Position).X
        my5 = PictureBox1.PointToClient(Cursor.Position).Y
        If mx5 < 230 Then mx5 = 230
        If mx5 > 1050 Then mx5 = 1050
        If my5 < 50 Then my5 = 50
        If my5 > 670 Then my5 = 670
        PictureBox5.Location = New Point(mx5 - 270, my5 - 100)
        If PictureBox1.PointToScreen(New Point(mx5, my5)) <> Cursor.Position Then Cursor.Position = PictureBox1.PointToScreen(New Point(mx5, my5))

    End Sub

    Private Sub PictureBox3_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        md3 = False
        Cursor = Cursors.Arrow

        Dim memg As Graphics = Graphics.FromImage(bmp6)
        bmp3 = PictureBox3.Image


        bmp3.MakeTransparent(Color.Black)
        upx = PictureBox3.Location.X
        upy = PictureBox3.Location.Y
        rowx = Int((upx + 20) / 60) + 1
        coly = Int((upy + 20) / 60) + 1
        If rowx > 0 And rowx < 11 And coly > 0 And coly < 11 Then
            picno = pic3no

            check_posi()
            If sqrOK Then

                px = rowx * 60 - 60
                py = coly * 60 - 60

                PictureBox3.Location = New Point(1400, 410)
                trate = 0.66
                px = Int(px / trate) + 1
                py = Int(py / trate) + 1
                memg.ScaleTransform(trate, trate)
                memg.DrawImage(bmp3, px, py)


                PictureBox1.Image = bmp6
                score = score + totalbrick(pic3no)
                TextBox1.Text = "score = " & score
                linecancel()
                picno = pic3no
                pic3no = 0
                gameover()
                If gover = True Then
                    TextBox2.Text = "Game Over  !!!!!!"
                    If score > hscore Then hscore = score
                    TextBox3.Text = "High score = " & hscore
                End If

            Else
                PictureBox3.Location = New Point(860, 420)
            End If
        Else
            PictureBox3.Location = New Point(860, 420)
        End If
        memg.Dispose()

    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.BackColor = Color.Transparent
        PictureBox3.Parent = PictureBox1
        md3 = True
        x3 = PictureBox3.Location.X
        y3 = PictureBox3.Location.Y
        stx3 = Cursor.Position.X
        sty3 = Cursor.Position.Y
        Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox3_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If md3 = False Then Return

        mx3 = PictureBox1.PointToClient(Cursor.Position).X
        my3 = PictureBox1.PointToClient(Cursor.Position).Y
        If mx3 < 230 Then mx3 = 230
        If mx3 > 1220 Then mx3 = 1220
        If my3 < 50 Then my3 = 50
        If my3 > 670 Then my3 = 670
        PictureBox3.Location = New Point(mx3 - 270, my3 - 100)
        If PictureBox1.PointToScreen(New Point(mx3, my3)) <> Cursor.Position Then Cursor.Position = PictureBox1.PointToScreen(New Point(mx3, my3))


    End Sub
    ''' <summary>
    ''' Tests and commits in one call. On success the cells are marked in brickwall and brickleft
    ''' drops by one, so it must run exactly once per drop. It needs picno, rowx and coly set by the
    ''' caller.
    ''' </summary>
    Sub check_posi()
        sqrOK = True
        For i = 1 To totalbrick(picno)
            ' The edge tests come before the brickwall lookup because an offset past 10 would
            ' index outside the 0 to 10 array bounds.
            If brickstyle(picno, i, 1) + rowx > 10 Then
                sqrOK = False
                Exit For
            End If
            If brickstyle(picno, i, 2) + coly > 10 Then
                sqrOK = False
                Exit For
            End If


            If brickwall(brickstyle(picno, i, 1) + rowx, brickstyle(picno, i, 2) + coly) > 0 Then sqrOK = False
        Next
        If sqrOK = True Then
            brickleft = brickleft - 1
            For i = 1 To totalbrick(picno)

                brickwall(brickstyle(picno, i, 1) + rowx, brickstyle(picno, i, 2) + coly) = 1

            Next

        End If

    End Sub
    ''' <summary>
    ''' Only lines through a cell of the shape just placed can have become full, so only those
    ''' columns and rows are tested. Full lines are flagged first and cleared in a second pass.
    ''' Clearing during the test would empty a cell shared by a full row and a full column, and the
    ''' second line would then be missed. Several cells in one line set the same flag, so each line
    ''' is counted once.
    ''' </summary>
    Public Sub linecancel()
        Dim memg As Graphics = Graphics.FromImage(bmp6)
        For i = 1 To totalbrick(picno)
            cxlx = rowx + brickstyle(picno, i, 1)
            cxly = coly + brickstyle(picno, i, 2)
            For j = 1 To 10
                If brickwall(cxlx, j) < 1 Then
                    GoTo cx1
                End If
            Next
            cxlcol(cxlx) = True

cx1:        For j = 1 To 10
                If brickwall(j, cxly) < 1 Then
                    GoTo cx2
                End If
            Next
            cxlrow(cxly) = True
cx2:
        Next

        lineNdel = 0

        For i = 1 To 10
            If cxlcol(i) = True Then

                For j = 1 To 10
                    brickwall(i, j) = 0
                Next

                lineNdel = lineNdel + 1

                bmp8 = My.Resources.brickcol10

                px = i * 60 - 60

                ' No scale transform is applied here, so the cleared-line images are placed at
                ' plain 60-pixel cell positions.
                memg.DrawImage(bmp8, px + 3, 6)

                PictureBox1.Image = bmp6
                ' Flags are reset as they are used, so the next call starts with none set.
                cxlcol(i) = False
            End If
            If cxlrow(i) = True Then

                For j = 1 To 10
                    brickwall(j, i) = 0
                Next

                lineNdel = lineNdel + 1

                bmp7 = My.Resources.brickrow10

                py = i * 60 - 60

                memg.DrawImage(bmp7, 6, py + 5)

                PictureBox1.Image = bmp6
                cxlrow(i) = False
            End If

        Next

        ' Each cleared line adds 15 on top of the cell count the caller already added. For
        ' example, a 5-cell shape that completes one row and one column adds 5 + 2 * 15 = 35.
        score = score + lineNdel * 15
        TextBox1.Text = "score = " & score
        memg.Dispose()
    End Sub
    ''' <summary>
    ''' A slot numbered 0 has already been placed and is skipped. Any remaining shape that fits at
    ''' some origin ends the check with gover False. gover becomes True only when every remaining
    ''' shape fails at every origin. With all three slots at 0, gover keeps its previous value.
    ''' </summary>
    Public Sub gameover()

        If pic3no > 0 Then
            For i = 1 To 10
                For j = 1 To 10
                    For k = 1 To totalbrick(pic3no)
                        ' As in check_posi, the edge tests guard the brickwall index that follows.
                        If i + brickstyle(pic3no, k, 1) > 10 Then GoTo gv3
                        If j + brickstyle(pic3no, k, 2) > 10 Then GoTo gv3
                        If brickwall(i + brickstyle(pic3no, k, 1), j + brickstyle(pic3no, k, 2)) > 0 Then GoTo gv3
                    Next
                    gover = False
                    Exit Sub
gv3:            Next
            Next
            gover = True
        End If
        If pic4no > 0 Then
            For i = 1 To 10
                For j = 1 To 10
                    For k = 1 To totalbrick(pic4no)
                        If i + brickstyle(pic4no, k, 1) > 10 Then GoTo gv4
                        If j + brickstyle(pic4no, k, 2) > 10 Then GoTo gv4
                        If brickwall(i + brickstyle(pic4no, k, 1), j + brickstyle(pic4no, k, 2)) > 0 Then GoTo gv4
                    Next
                    gover = False
                    Exit Sub
gv4:            Next
            Next
            gover = True
        End If

        If pic5no > 0 Then
            For i = 1 To 10
                For j = 1 To 10
                    For k = 1 To totalbrick(pic5no)
                        If i + brickstyle(pic5no, k, 1) > 10 Then GoTo gv5
                        If j + brickstyle(pic5no, k, 2) > 10 Then GoTo gv5
                        If brickwall(i + brickstyle(pic5no, k, 1), j + brickstyle(pic5no, k, 2)) > 0 Then GoTo gv5
                    Next
                    gover = False
                    Exit Sub
gv5:            Next
            Next
            gover = True
        End If

    End Sub
End Class
