Imports System.Reflection
Imports Xunit

' Drives Form1 as a user would, through its buttons, and reads the cube from its private fields.
Public Class Form1Tests

    ''' <summary>
    ''' Reads a private instance field by name through reflection, and throws NullReferenceException
    ''' if Form1 has no such field, because GetField then returns Nothing.
    ''' </summary>
    Private Shared Function Field(form As Form1, name As String) As Object
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' The stickers that differ from solved, as "face,position".
    ''' </summary>
    Private Shared Function OffSolved(form As Form1) As List(Of String)
        ' The rubik field is indexed by face 0 to 5 and position 0 to 8, and rcolor holds each
        ' face's solved colour, so a sticker counts as off when it differs from its own face's
        ' colour.
        Dim rubik = CType(Field(form, "rubik"), String(,))
        Dim rcolor = CType(Field(form, "rcolor"), String())
        Dim off As New List(Of String)
        For f = 0 To 5
            For p = 0 To 8
                ' Entries are added face by face, then position by position, which fixes the order
                ' the tests compare against.
                If rubik(f, p) <> rcolor(f) Then off.Add(f & "," & p)
            Next
        Next
        Return off
    End Function

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        ' Showing the form raises its Load event before any field is read.
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartShowsSolvedCube()
        Using form = Shown()
            Assert.Empty(OffSolved(form))
        End Using
    End Sub

    <Fact>
    Public Sub PerformAppliesDefaultSequence()
        Using form = Shown()
            form.Button1.PerformClick()
            ' Clicking Button1 without editing TextBox1 leaves exactly these six stickers off
            ' solved, listed in the face-then-position order that OffSolved produces.
            Assert.Equal({"0,8", "1,6", "1,8", "2,6", "5,0", "5,2"}, OffSolved(form))
            Dim rubik = CType(Field(form, "rubik"), String(,))
            Assert.Equal({"red", "green", "blue", "red", "white", "white"},
                         {rubik(0, 8), rubik(1, 6), rubik(1, 8), rubik(2, 6), rubik(5, 0), rubik(5, 2)})
        End Using
    End Sub

    <Fact>
    Public Sub PerformReadsSuffixesAndIgnoresOtherCharacters()
        Using form = Shown()
            form.TextBox1.Text = "F"
            form.Button1.PerformClick()
            Dim rubik = CType(Field(form, "rubik"), String(,))
            Assert.Equal({"green", "green", "green"}, {rubik(1, 6), rubik(1, 7), rubik(1, 8)})
            ' After each reset, every one of these strings must leave the cube solved, so the
            ' space in "L L'" has to be skipped.
            For Each undone In {"R2R2", "UU'", "L L'", ""}
                form.Button2.PerformClick()
                form.TextBox1.Text = undone
                form.Button1.PerformClick()
                Assert.Empty(OffSolved(form))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ResetSolvesCubeAgain()
        Using form = Shown()
            form.Button1.PerformClick()
            form.Button2.PerformClick()
            Assert.Empty(OffSolved(form))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateStaysWithinLimitAndReplays()
        Using form = Shown()
            form.RadioButton1.PerformClick()
            Assert.Equal(4, Field(form, "facediff"))
            form.Button3.PerformClick()
            Dim sequence = form.TextBox1.Text
            ' Keeping only the letters L, U, R, D, B and F drops any suffix characters, so the
            ' loop below checks that no face is turned twice in a row.
            Dim faces = sequence.Where(Function(c) "LURDBF".Contains(c)).ToArray()
            Assert.NotEmpty(faces)
            For i = 1 To faces.Length - 1
                Assert.NotEqual(faces(i - 1), faces(i))
            Next
            Dim generated = OffSolved(form)
            Assert.InRange(generated.Count, 1, 4)
            ' Cloning keeps a snapshot that the reset and replay below cannot change.
            Dim rubik = CType(Field(form, "rubik"), String(,)).Clone()
            form.Button2.PerformClick()
            ' Replaying the text that Button3 left in TextBox1 must rebuild the same cube.
            form.Button1.PerformClick()
            Assert.Equal(rubik, Field(form, "rubik"))
            form.RadioButton3.PerformClick()
            Assert.Equal(8, Field(form, "facediff"))
            form.RadioButton2.PerformClick()
            Assert.Equal(6, Field(form, "facediff"))
        End Using
    End Sub
End Class
