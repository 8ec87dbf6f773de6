''' <summary>
''' Simulates a 3x3 puzzle cube as six faces of nine color-name stickers, draws it as an unfolded
''' cross on the form, and either applies a typed move string or generates a random one. Every move
''' goes through one of the six face-turn routines, each of which cycles the turned face's own
''' stickers through rotate and then cycles the twelve stickers on the neighbouring faces. Button3
''' builds a scramble by applying random turns to a solved cube until few enough stickers differ
''' from the solved copy, using the limit set by the radio buttons. Button1 replays notation from
''' the text box onto the current state. Painting reads rubik and positions each sticker through the
''' xstart and ystart fields, which each colorRectangle call relies on being set beforehand.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Live cube state, indexed (face, sticker): faces 0 to 5 are L, U, R, D, B, F, and stickers 0
    ''' to 8 run row by row across each face as drawn.
    ''' </summary>
    Dim rubik(5, 8) As String
    ''' <summary>
    ''' Solved reference copy, compared sticker by sticker against rubik to measure how scrambled
    ''' the cube is.
    ''' </summary>
    Dim frubik(5, 8) As String
    ''' <summary>
    ''' Color names per face index, later turned into brushes by Color.FromName, so each entry must
    ''' be a known color name.
    ''' </summary>
    Dim rcolor() As String = {"green", "white", "blue", "yellow", "orange", "red"}
    ''' <summary>
    ''' Top-left pixel cursor shared by Form1_Paint and colorRectangle; the caller sets it and
    ''' colorRectangle adds the sticker offset.
    ''' </summary>
    Dim xstart As Integer
    Dim ystart As Integer
    ''' <summary>
    ''' Move choices used by Button3: rot 0, 1 or 2 selects a quarter, half or three-quarter turn,
    ''' and fa 0 to 5 selects the face.
    ''' </summary>
    Dim rot As Integer
    Dim fa As Integer
    ''' <summary>
    ''' Move notation, either built up by Button3 or read from the text box by Button1.
    ''' </summary>
    Dim permutation As String
    Dim rgen As New Random
    ''' <summary>
    ''' Largest number of stickers that may differ from solved for a scramble to be accepted; the
    ''' radio buttons set it to 4, 6 or 8.
    ''' </summary>
    Dim facediff As Integer = 6

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts both arrays solved and paints them.
        Button2_Click(Nothing, Nothing)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As Integer
        Dim solv As Integer
        Dim count As Integer
        ' Each scramble starts from a solved cube, so the shown sequence alone reproduces it from
        ' solved.
        Button2_Click(Nothing, Nothing)
        permutation = ""
        fa = 0
        ' Set to 6, which is not a face index, so the first random face is never rejected.
        Dim prevfa As Integer = 6

        While solv = 0
            s = 0
            While s < 16 And solv = 0
                fa = rgen.Next(0, 6)
                ' Redraws until the face differs from the previous one, so the same face is never
                ' turned twice in a row.
                While fa = prevfa
                    fa = rgen.Next(0, 6)
                End While
                prevfa = fa
                ' Each turn routine called with 2 makes one quarter turn, so rot 1 calls it twice
                ' and rot 2 three times (the inverse turn).
                rot = rgen.Next(0, 3)
                If fa = 0 Then
                    If rot = 0 Then rotleft(2) : permutation = permutation & "L"
                    If rot = 1 Then rotleft(2) : rotleft(2) : permutation = permutation & "L2"
                    If rot = 2 Then rotleft(2) : rotleft(2) : rotleft(2) : permutation = permutation & "L'"
                End If

                If fa = 1 Then
                    If rot = 0 Then rotup(2) : permutation = permutation & "U"
                    If rot = 1 Then rotup(2) : rotup(2) : permutation = permutation & "U2"
                    If rot = 2 Then rotup(2) : rotup(2) : rotup(2) : permutation = permutation & "U'"
                End If

                If fa = 2 Then
                    If rot = 0 Then rotright(2) : permutation = permutation & "R"
                    If rot = 1 Then rotright(2) : rotright(2) : permutation = permutation & "R2"
                    If rot = 2 Then rotright(2) : rotright(2) : rotright(2) : permutation = permutation & "R'"
                End If

                If fa = 3 Then
                    If rot = 0 Then rotdown(2) : permutation = permutation & "D"
                    If rot = 1 Then rotdown(2) : rotdown(2) : permutation = permutation & "D2"
                    If rot = 2 Then rotdown(2) : rotdown(2) : rotdown(2) : permutation = permutation & "D'"
                End If

                If fa = 4 Then

                    If rot = 0 Then rotback(2) : permutation = permutation & "B"
                    If rot = 1 Then rotback(2) : rotback(2) : permutation = permutation & "B2"
                    If rot = 2 Then rotback(2) : rotback(2) : rotback(2) : permutation = permutation & "B'"
                End If

                If fa = 5 Then
                    If rot = 0 Then rotfront(2) : permutation = permutation & "F"
                    If rot = 1 Then rotfront(2) : rotfront(2) : permutation = permutation & "F2"
                    If rot = 2 Then rotfront(2) : rotfront(2) : rotfront(2) : permutation = permutation & "F'"

                End If
                ' Counts stickers that differ from solved after this move; from solved, any single
                ' turn moves 12 side stickers onto faces of other colors, so the count is 12 and
                ' the first move never ends the search.
                count = 0
                For f = 0 To 5
                    For p = 0 To 8
                        If rubik(f, p) <> frubik(f, p) Then
                            count = count + 1
                        End If
                    Next
                Next
                ' Zero is excluded so a sequence that returns to solved is not accepted.
                If count <= facediff And count <> 0 Then
                    solv = 1
                End If
                s = s + 1
            End While
            ' After 16 moves without qualifying, the cube and notation start over, and the outer
            ' loop keeps retrying until a sequence is accepted.
            If solv = 0 Then reset() : permutation = ""
        End While
        ' Called with Nothing because painting draws with CreateGraphics and never reads its
        ' arguments.
        Form1_Paint(Nothing, Nothing)
        TextBox1.Text = permutation
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Applies moves to the current state without resetting, so repeated clicks build on each
        ' other.
        permutation = TextBox1.Text
        Dim s As String
        Dim x As String
        ' The upper bound is fixed when the loop starts, and the body advances i by one more to
        ' skip a consumed "2" or "'".
        For i = 0 To permutation.Length - 1
            s = permutation.Substring(i, 1)
            ' A letter gives one quarter turn; a following "2" adds a second turn and a "'" adds
            ' two more, making three quarter turns, equal to one turn the other way. Any other
            ' character is ignored.
            If s = "L" Then
                rotleft(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotleft(2) : i = i + 1
                    If x = "'" Then rotleft(2) : rotleft(2) : i = i + 1
                End If
            End If
            If s = "U" Then
                rotup(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotup(2) : i = i + 1
                    If x = "'" Then rotup(2) : rotup(2) : i = i + 1
                End If
            End If
            If s = "R" Then

                rotright(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotright(2) : i = i + 1
                    If x = "'" Then rotright(2) : rotright(2) : i = i + 1
                End If
            End If
            If s = "D" Then
                rotdown(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotdown(2) : i = i + 1
                    If x = "'" Then rotdown(2) : rotdown(2) : i = i + 1
                End If
            End If
            If s = "B" Then
                rotback(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotback(2) : i = i + 1
                    If x = "'" Then rotback(2) : rotback(2) : i = i + 1
                End If
            End If
            If s = "F" Then

                rotfront(2)
                If i + 1 < permutation.Length Then
                    x = permutation.Substring(i + 1, 1)
                    If x = "2" Then rotfront(2) : i = i + 1
                    If x = "'" Then rotfront(2) : rotfront(2) : i = i + 1
                End If
            End If
        Next
        Form1_Paint(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Returns only the live cube to solved; frubik is left alone and nothing is repainted.
    ''' </summary>
    Private Sub reset()
        Dim i As Integer
        Dim j As Integer
        For i = 0 To 5
            For j = 0 To 8
                rubik(i, j) = rcolor(i) 'assign all faces colors
            Next
        Next
    End Sub
    ''' <summary>
    ''' Resets both the live and reference cubes to solved and repaints; also run on form load and
    ''' before each scramble.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim j As Integer
        For i = 0 To 5
            For j = 0 To 8
                rubik(i, j) = rcolor(i) 'assign all faces colors
            Next
        Next

        For i = 0 To 5
            For j = 0 To 8
                frubik(i, j) = rcolor(i) 'assign all faces colors
            Next
        Next

        Form1_Paint(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Cycles the eight outer stickers of face fa around its centre (0 to 1 to 2 to 5 to 8 to 7 to
    ''' 6 to 3) one step per pass; the centre sticker 4 never moves. With the value 2 passed by
    ''' every call in this form, the two steps make a quarter turn.
    ''' </summary>
    Private Sub rotate(ByVal rot, ByVal fa)
        Dim tc As String

        ' Each pass moves every ring sticker along by one position, and two passes shift each
        ' corner to the next corner.
        For i = 0 To rot - 1
            tc = rubik(fa, 0)
            rubik(fa, 0) = rubik(fa, 3)
            rubik(fa, 3) = rubik(fa, 6)
            rubik(fa, 6) = rubik(fa, 7)
            rubik(fa, 7) = rubik(fa, 8)
            rubik(fa, 8) = rubik(fa, 5)
            rubik(fa, 5) = rubik(fa, 2)
            rubik(fa, 2) = rubik(fa, 1)
            rubik(fa, 1) = tc
        Next
    End Sub

    Private Sub rotleft(ByVal rot)
        Dim tc As String
        rotate(rot, 0)
        ' The side loop runs rot + 1 times, three passes for the value 2; each pass shifts the
        ' 12-sticker strip by one, so three move a full face edge, one quarter turn. Strip:
        ' columns 0, 3, 6 of U, B and F and column 2, 5, 8 of D.
        For i = 0 To rot
            tc = rubik(1, 0)
            rubik(1, 0) = rubik(4, 6)
            rubik(4, 6) = rubik(4, 3)
            rubik(4, 3) = rubik(4, 0)
            rubik(4, 0) = rubik(3, 2)
            rubik(3, 2) = rubik(3, 5)
            rubik(3, 5) = rubik(3, 8)
            rubik(3, 8) = rubik(5, 6)
            rubik(5, 6) = rubik(5, 3)
            rubik(5, 3) = rubik(5, 0)
            rubik(5, 0) = rubik(1, 6)
            rubik(1, 6) = rubik(1, 3)
            rubik(1, 3) = tc
        Next
    End Sub

    ''' <summary>
    ''' Side strip: top row of F, column 0, 3, 6 of R, bottom row of B and column 2, 5, 8 of L,
    ''' shifted three times like rotleft.
    ''' </summary>
    Private Sub rotup(ByVal rot)
        Dim tc As String
        rotate(rot, 1)

        For i = 0 To rot
            tc = rubik(5, 0)
            rubik(5, 0) = rubik(5, 1)
            rubik(5, 1) = rubik(5, 2)
            rubik(5, 2) = rubik(2, 6)
            rubik(2, 6) = rubik(2, 3)
            rubik(2, 3) = rubik(2, 0)
            rubik(2, 0) = rubik(4, 8)
            rubik(4, 8) = rubik(4, 7)
            rubik(4, 7) = rubik(4, 6)
            rubik(4, 6) = rubik(0, 2)
            rubik(0, 2) = rubik(0, 5)
            rubik(0, 5) = rubik(0, 8)
            rubik(0, 8) = tc
        Next
    End Sub

    ''' <summary>
    ''' Side strip: column 0, 3, 6 of D and column 2, 5, 8 of B, U and F.
    ''' </summary>
    Private Sub rotright(ByVal rot)
        Dim tc As String
        rotate(rot, 2)
        For i = 0 To rot
            tc = rubik(3, 0)
            rubik(3, 0) = rubik(4, 2)
            rubik(4, 2) = rubik(4, 5)
            rubik(4, 5) = rubik(4, 8)
            rubik(4, 8) = rubik(1, 2)
            rubik(1, 2) = rubik(1, 5)
            rubik(1, 5) = rubik(1, 8)
            rubik(1, 8) = rubik(5, 2)
            rubik(5, 2) = rubik(5, 5)
            rubik(5, 5) = rubik(5, 8)
            rubik(5, 8) = rubik(3, 6)
            rubik(3, 6) = rubik(3, 3)
            rubik(3, 3) = tc
        Next
    End Sub

    ''' <summary>
    ''' Side strip: top row of B, column 2, 5, 8 of R, bottom row of F and column 0, 3, 6 of L.
    ''' </summary>
    Private Sub rotdown(ByVal rot)
        Dim tc As String
        rotate(rot, 3)
        For i = 0 To rot
            tc = rubik(4, 0)
            rubik(4, 0) = rubik(4, 1)
            rubik(4, 1) = rubik(4, 2)
            rubik(4, 2) = rubik(2, 2)
            rubik(2, 2) = rubik(2, 5)
            rubik(2, 5) = rubik(2, 8)
            rubik(2, 8) = rubik(5, 8)
            rubik(5, 8) = rubik(5, 7)
            rubik(5, 7) = rubik(5, 6)
            rubik(5, 6) = rubik(0, 6)
            rubik(0, 6) = rubik(0, 3)
            rubik(0, 3) = rubik(0, 0)
            rubik(0, 0) = tc
        Next
    End Sub

    ''' <summary>
    ''' Side strip is the top row (stickers 0 to 2) of L, U, R and D, which sit next to B in the
    ''' drawn cross.
    ''' </summary>
    Private Sub rotback(ByVal rot)
        Dim tc As String
        rotate(rot, 4)
        For i = 0 To rot
            tc = rubik(0, 0)
            rubik(0, 0) = rubik(0, 1)
            rubik(0, 1) = rubik(0, 2)
            rubik(0, 2) = rubik(1, 0)
            rubik(1, 0) = rubik(1, 1)
            rubik(1, 1) = rubik(1, 2)
            rubik(1, 2) = rubik(2, 0)
            rubik(2, 0) = rubik(2, 1)
            rubik(2, 1) = rubik(2, 2)
            rubik(2, 2) = rubik(3, 0)
            rubik(3, 0) = rubik(3, 1)
            rubik(3, 1) = rubik(3, 2)
            rubik(3, 2) = tc
        Next
    End Sub

    ''' <summary>
    ''' Side strip is the bottom row (stickers 6 to 8) of L, U, R and D, walked in reverse order,
    ''' which sit next to F in the drawn cross.
    ''' </summary>
    Private Sub rotfront(ByVal rot)
        Dim tc As String
        rotate(rot, 5)

        For i = 0 To rot
            tc = rubik(0, 8)
            rubik(0, 8) = rubik(0, 7)
            rubik(0, 7) = rubik(0, 6)
            rubik(0, 6) = rubik(3, 8)
            rubik(3, 8) = rubik(3, 7)
            rubik(3, 7) = rubik(3, 6)
            rubik(3, 6) = rubik(2, 8)
            rubik(2, 8) = rubik(2, 7)
            rubik(2, 7) = rubik(2, 6)
            rubik(2, 6) = rubik(1, 8)
            rubik(1, 8) = rubik(1, 7)
            rubik(1, 7) = rubik(1, 6)
            rubik(1, 6) = tc
        Next
    End Sub

    ''' <summary>
    ''' Draws a 60-pixel grid as a cross: the row L, U, R, D spans x 200 to 920 at y 300 to 480, and
    ''' the column B, U, F spans x 380 to 560 from y 120 to 660.
    ''' </summary>
    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics
        ' Draws on a fresh Graphics rather than e.Graphics, which lets other handlers call this
        ' with Nothing arguments.
        g = Me.CreateGraphics
        Dim af As Font

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer


        For i = 0 To 3
            g.DrawLine(Pens.Black, 200, 300 + i * 60, 920, 300 + i * 60)


        Next

        For j = 0 To 9

            g.DrawLine(Pens.Black, 380, 120 + j * 60, 560, 120 + j * 60)

        Next

        For k = 0 To 12

            g.DrawLine(Pens.Black, 200 + k * 60, 300, 200 + k * 60, 480)

        Next

        For l = 0 To 3

            g.DrawLine(Pens.Black, 380 + l * 60, 120, 380 + l * 60, 660)

        Next


        '=====================================================
        'Coloring faces
        '=====================================================
        xstart = 200
        ystart = 300
        ' Face m starts at x = 200 + 180 * m; the cursor is reset after each face so the addition
        ' does not pile up.
        For m = 0 To 3
            xstart = xstart + 180 * m
            For i = 0 To 8

                ' colorRectangle adds 60 * sticker index to x, so subtracting 180 at sticker 3 and
                ' again at sticker 6 wraps to the left column of the next row. Example: face 1,
                ' sticker 4 gives xstart 200 and ystart 360, drawn at (441, 361).
                If i = 3 Then xstart = xstart - 180 : ystart = ystart + 60
                If i = 6 Then xstart = xstart - 180 : ystart = ystart + 60
                Call colorRectangle(m, i)
            Next
            xstart = 200
            ystart = 300
        Next

        ' B sits above U, at x 380 and y 120.
        xstart = 380
        ystart = 120
        For j = 0 To 8
            'perform row shifts
            If j = 3 Then xstart = xstart - 180 : ystart = ystart + 60
            If j = 6 Then xstart = xstart - 180 : ystart = ystart + 60
            Call colorRectangle(4, j)
        Next

        ' F sits below U, at x 380 and y 480.
        xstart = 380
        ystart = 480
        For k = 0 To 8
            'perform row shifts
            If k = 3 Then xstart = xstart - 180 : ystart = ystart + 60
            If k = 6 Then xstart = xstart - 180 : ystart = ystart + 60
            Call colorRectangle(5, k)
        Next

        Dim x As Single
        Dim y As Single
        x = 260

        y = 360

        ' Each letter is drawn over the middle sticker of its face, matching the move letters
        ' Button1 reads.
        af = New Font("arial", 42, FontStyle.Regular)
        g.DrawString("L", af, Drawing.Brushes.Black, x, y)
        x = 440
        g.DrawString("U", af, Drawing.Brushes.Black, x, y)
        x = 620
        g.DrawString("R", af, Drawing.Brushes.Black, x, y)
        x = 800
        g.DrawString("D", af, Drawing.Brushes.Black, x, y)

        y = 180
        g.DrawString("B", af, Drawing.Brushes.Black, 440, y)

        y = 540
        g.DrawString("F", af, Drawing.Brushes.Black, 440, y)

        af.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Fills one sticker using the current xstart and ystart, so it must be called only after the
    ''' caller has set them for this face and row.
    ''' </summary>
    Private Sub colorRectangle(ByVal facen, ByVal postn)
        'this subroutine colors the cube

        Dim g As Graphics

        g = Me.CreateGraphics

        Dim s1 As New SolidBrush(Drawing.Color.FromName(rubik(facen, postn)))
        ' Inset by one pixel and 59 wide so the black grid lines stay visible between stickers.
        g.FillRectangle(s1, xstart + 60 * postn + 1, ystart + 1, 59, 59)

        s1.Dispose()
        g.Dispose()
    End Sub


    ''' <summary>
    ''' Strictest limit: a scramble is accepted only when 1 to 4 stickers differ from solved.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        facediff = 4
    End Sub

    ''' <summary>
    ''' Accepts 1 to 6 differing stickers, the same as the field's starting value.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        facediff = 6
    End Sub


    ''' <summary>
    ''' Loosest limit: accepts 1 to 8 differing stickers.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        facediff = 8
    End Sub
End Class
