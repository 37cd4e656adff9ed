Imports System.Drawing.Printing

''' <summary>
''' The jobs as a user runs them: the start form, the problem sheets, their answer sheets, printing
''' and the clipboard copy.
''' </summary>
Public Class SheetTests
    Implements IDisposable

    ''' <summary>Clicks the start form's button of set s (2 or 3) and returns the sheet it opens.</summary>
    Function OpenProblems(s As Integer) As Form
        ' PerformClick raises Click only on a control that can be selected, so the start form is
        ' shown and given time to appear first.
        Forms.Form1.Show()
        Pump()
        If s = 2 Then Forms.Form1.Button1.PerformClick() Else Forms.Form1.Button2.PerformClick()
        Pump()
        ' The click handlers show the default instances, so those are the sheets returned.
        Return If(s = 2, CType(Forms.Form21, Form), Forms.Form31)
    End Function

    ''' <summary>Opens problem sheet s, clicks 答え and returns the answer sheet shown.</summary>
    Function OpenAnswers(s As Integer) As Form
        ' Button1 of either problem sheet is its answer button.
        CType(OpenProblems(s).Controls("Button1"), Button).PerformClick()
        Pump()
        Return If(s = 2, CType(Forms.Form23, Form), Forms.Form33)
    End Function

    <Fact>
    Sub StartButtonsOpenTheSheetsTheAnswerSheetsRead()
        OpenProblems(2)
        OpenProblems(3)
        Assert.True(Forms.Form21.Visible)
        Assert.True(Forms.Form31.Visible)
        ' Load has filled the answers, and problem 1 is of kind 1, whose answer is at least 40 on
        ' sheet 2 and at least 20 on sheet 3, so it cannot be 0.
        Assert.NotEqual(0, Forms.Form21.monkota(1))
        Assert.NotEqual(0, Forms.Form31.monkota(1))
    End Sub

    <Fact>
    Sub Form21AnswersFollowTheKindOfEachProblem()
        Dim p As Form21 = OpenProblems(2)
        For n = 1 To 12
            Dim a As Integer = CInt(p.monkotas(n))
            Assert.Equal(0, a Mod 5)
            Select Case (n - 1) Mod 4 + 1
                Case 1
                    Assert.InRange(a, 80, 160)
                    Assert.Equal(0, a Mod 10)
                    ' a is a multiple of 10 here, so the integer division is exact.
                    Assert.Equal(a \ 2, p.monkota(n))
                Case 2
                    Assert.InRange(a, 25, 75)
                    Assert.Equal(2 * a, p.monkota(n))
                Case 3
                    Assert.InRange(a, 25, 75)
                    Assert.Equal(a, p.monkota(n))
                Case 4
                    Assert.InRange(a, 60, 120)
                    Assert.Equal(180 - a, p.monkota(n))
            End Select
            AssertFigure(p.PictureBox1.Image, n)
        Next
    End Sub

    <Fact>
    Sub Form31AnswersFollowTheKindOfEachProblem()
        Dim p As Form31 = OpenProblems(3)
        For n = 1 To 12
            Dim v() As Integer = Array.ConvertAll(p.monkotas(n).Split(","c), Function(t) CInt(t))
            Assert.All(v, Sub(a) Assert.Equal(0, a Mod 5))
            Select Case (n - 1) Mod 3 + 1
                Case 1
                    Assert.Single(v)
                    Assert.InRange(v(0), 20, 70)
                    Assert.Equal(90 - v(0), p.monkota(n))
                Case 2
                    Assert.Equal(2, v.Length)
                    Assert.All(v, Sub(a) Assert.InRange(a, 20, 60))
                    Assert.Equal(v(0) + v(1), p.monkota(n))
                Case 3
                    Assert.Equal(2, v.Length)
                    Assert.All(v, Sub(a) Assert.InRange(a, 20, 50))
                    Assert.Equal(180 - v(0) - v(1), p.monkota(n))
            End Select
            AssertFigure(p.PictureBox1.Image, n)
        Next
    End Sub

    Sub AssertFigure(img As Bitmap, n As Integer)
        ' This is the 140-pixel square around the circle of cell n: the centre x is column * 200 +
        ' 105 and the radius is 70, so cell 1 spans x 35 to 174.
        Assert.NotEqual(-1, InkRight(img, New Rectangle(((n - 1) Mod 3) * 200 + 35, ((n - 1) \ 3) * 200 + 42, 140, 140)))
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Sub AnswerButtonShowsTheProblemSheetsAnswers(s As Integer)
        Dim sheet As Form = OpenAnswers(s)
        Dim expected() As Integer = If(s = 2, Forms.Form21.monkota, Forms.Form31.monkota)
        Assert.True(sheet.Visible)
        ' Slots 0 to 12 must match, which are the twelve answers and the unused slot 0.
        Assert.Equal(expected.Take(13), CType(Field(sheet, "monkota"), Integer()).Take(13))
        Dim img As Bitmap = CType(sheet.Controls("PictureBox1"), PictureBox).Image
        For n = 0 To 11
            ' The answers lie in 3 columns 180 pixels apart and in rows 30 pixels apart from y 12,
            ' and each of the twelve cells must hold ink.
            Assert.NotEqual(-1, InkRight(img, New Rectangle(30 + 180 * (n Mod 3), 12 + 30 * (n \ 3), 100, 28)))
        Next
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Sub AnswerButtonOfANewSetShowsTheNewAnswers(s As Integer)
        OpenAnswers(s)
        ' Closing disposes the sheet's default instance, so the next OpenProblems loads a new
        ' random set whose answers the answer sheet must now show.
        OpenProblems(s).Close()
        Pump()
        Dim sheet As Form = OpenAnswers(s)
        Dim expected() As Integer = If(s = 2, Forms.Form21.monkota, Forms.Form31.monkota)
        Assert.True(sheet.Visible)
        Assert.Equal(expected.Take(13), CType(Field(sheet, "monkota"), Integer()).Take(13))
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Sub PrintCapturesTheSheetWithoutTheButtonAndDrawsItAt75(s As Integer)
        Dim sheet As Form = OpenAnswers(s)
        Dim pb As PictureBox = sheet.Controls("PictureBox1")
        Dim btn As Button = sheet.Controls("Button1")
        ' The second print starts from the colours the first one left behind.
        For i = 1 To 2
            Dim capture As Bitmap = Nothing
            Dim page As New Bitmap(900, 400)
            ' While the one modal dialog is open, the captured image is copied and the page
            ' handler is run on a bitmap before OK is clicked.
            Dim n As Integer = Answer(Sub() btn.PerformClick(),
                Sub()
                    capture = CType(Field(sheet, "memoryImage"), Bitmap).Clone()
                    Invoke(sheet, "PrintDocument1_PrintPage", Nothing,
                           New PrintPageEventArgs(Graphics.FromImage(page), Rectangle.Empty, Rectangle.Empty, Nothing))
                End Sub, "OK")
            Assert.Equal(1, n)
            ' The button must be shown again after the capture that left it out.
            Assert.True(btn.Visible)
            Dim img As Bitmap = pb.Image
            ' Sampling every second pixel, the capture must hold the answer picture at the picture
            ' box's offset.
            For y = 0 To Math.Min(pb.Height, 600) - 1 Step 2
                For x = 0 To Math.Min(pb.Width, 600) - 1 Step 2
                    Assert.Equal(img.GetPixel(x, y).ToArgb(), capture.GetPixel(pb.Left + x, pb.Top + y).ToArgb())
                Next
            Next
            For y = btn.Top To btn.Bottom - 1
                For x = btn.Left To btn.Right - 1
                    Assert.Equal(Color.White.ToArgb(), capture.GetPixel(x, y).ToArgb())
                Next
            Next
            ' No pixel may keep the form's grey background colour.
            For y = 0 To capture.Height - 1 Step 2
                For x = 0 To capture.Width - 1 Step 2
                    Assert.NotEqual(SystemColors.Control.ToArgb(), capture.GetPixel(x, y).ToArgb())
                Next
            Next
            ' A new bitmap is transparent, so alpha 0 at (74, 74) shows nothing was drawn just
            ' outside the 75-pixel offset.
            Assert.Equal(0, page.GetPixel(74, 74).A)
            For y = 0 To 300 Step 2
                For x = 0 To 600 Step 2
                    Assert.Equal(capture.GetPixel(x, y).ToArgb(), page.GetPixel(75 + x, 75 + y).ToArgb())
                Next
            Next
        Next
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Sub ClickOnTheAnswersCopiesThemOnlyOnYes(s As Integer)
        Dim pb As PictureBox = OpenAnswers(s).Controls("PictureBox1")
        ' OnMouseClick is protected, so it is called by reflection to act as a left click at (10,
        ' 10).
        Dim click As Action = Sub() Invoke(pb, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        ' A known text lets the test show that the No answer leaves the clipboard untouched.
        Clipboard.SetText("前")
        ' No closes the question with no further dialog, so only one button is clicked, while Yes
        ' is followed by a message answered with OK.
        Assert.Equal(1, Answer(click, Nothing, "No", "OK"))
        Assert.Equal("前", Xclip("UTF8_STRING"))
        Assert.Equal(2, Answer(click, Nothing, "Yes", "OK"))
        ' A copied picture shows up among the clipboard's targets.
        Assert.Contains("PIXMAP", Xclip("TARGETS"))
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because closing forms changes OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' Letting the closes finish means the next test gets new default instances.
        Pump()
    End Sub
End Class
