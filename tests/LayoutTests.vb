''' <summary>
''' The text layout that the answer sheets draw with: gyou, gyou2 and gyou23 of both forms, and
''' LenB, sLeft and sRight.
''' </summary>
Public Class LayoutTests
    ''' <summary>
    ''' Lays st out from the top left with the layout sub named, on a new answer sheet of the type
    ''' named, and returns that sheet's picture and the top of the first line.
    ''' </summary>
    Function Draw(form As String, layout As String, st As String, su As Integer, ByRef top As Integer) As Bitmap
        Dim f As Form = If(form = "Form23", CType(New Form23(), Form), New Form33())
        If layout = "gyou" Then
            Invoke(f, layout, st, su)
        Else
            Invoke(f, layout, 0, 0, st, su)
        End If
        top = If(layout = "gyou", 0, 12)
        Return Field(f, If(layout = "gyou23", "img3", "img"))
    End Function

    ''' <summary>The right end of the ink on each of the first three lines, -1 where a line is empty.</summary>
    Function Lines(form As String, layout As String, st As String, su As Integer) As Integer()
        Dim top As Integer
        Dim bmp As Bitmap = Draw(form, layout, st, su, top)
        Return {0, 1, 2}.Select(Function(k) InkRight(bmp, New Rectangle(0, Math.Max(0, top + 40 * k - 6), 300, 40))).ToArray()
    End Function

    <Theory>
    <InlineData("Form23", "gyou2")>
    <InlineData("Form23", "gyou23")>
    <InlineData("Form33", "gyou2")>
    <InlineData("Form33", "gyou23")>
    Sub WrapsWhenTheWidthCountReachesTwiceSu(form As String, layout As String)
        ' Half width counts 1 and full width 2, so 4 units take "1234" and "あ" opens line 2.
        Dim r() As Integer = Lines(form, layout, "1234あ", 2)
        Assert.InRange(r(0), 45, 70)
        Assert.InRange(r(1), 10, 30)
        Assert.Equal(-1, r(2))
        ' "@abc@" counts 3, so "1" fills the line and "2" opens the next.
        r = Lines(form, layout, "@abc@12", 2)
        Assert.InRange(r(0), 50, 70)
        Assert.InRange(r(1), 5, 20)
    End Sub

    <Theory>
    <InlineData("Form23")>
    <InlineData("Form33")>
    Sub GyouWrapsOnlyPastTwiceSu(form As String)
        Dim r() As Integer = Lines(form, "gyou", "1234あ", 2)
        Assert.InRange(r(0), 70, 90)
        Assert.Equal(-1, r(1))
    End Sub

    <Theory>
    <InlineData("Form23", "gyou", 1)>
    <InlineData("Form23", "gyou2", 2)>
    <InlineData("Form23", "gyou23", 2)>
    <InlineData("Form33", "gyou", 1)>
    <InlineData("Form33", "gyou2", 2)>
    <InlineData("Form33", "gyou23", 2)>
    Sub ClosingMarkStaysAtTheEndOfTheLine(form As String, layout As String, su As Integer)
        Dim r() As Integer = Lines(form, layout, "ああ。あ", su)
        Assert.InRange(r(0), 57, 90)
        Assert.InRange(r(1), 10, 30)
        Assert.Equal(-1, r(2))
    End Sub

    <Theory>
    <InlineData("Form23", "gyou2")>
    <InlineData("Form23", "gyou23")>
    <InlineData("Form33", "gyou2")>
    <InlineData("Form33", "gyou23")>
    Sub FractionMarkerStacksOnABarUnlessTheDenominatorIsOne(form As String, layout As String)
        Dim top As Integer
        ' #1/12#: the bar runs under the wider part, from x 5 to 5 + 2 * 13 + 7.
        Dim bmp As Bitmap = Draw(form, layout, "#1/12#", 15, top)
        For x = 5 To 38
            Assert.True(Dark(bmp.GetPixel(x, top + 13)))
        Next
        Assert.False(Dark(bmp.GetPixel(39, top + 13)))
        bmp = Draw(form, layout, "#12/1#", 15, top)
        Assert.False(Enumerable.Range(5, 34).All(Function(x) Dark(bmp.GetPixel(x, top + 13))))
    End Sub

    <Fact>
    Sub ByteCountAndCuts()
        Assert.Equal(3, Form23.LenB("あa"))
        Assert.Equal(3, Form33.LenB("あa"))
        Assert.Equal("ab", Form23.sLeft("abc", 2))
        Assert.Equal("abc", Form23.sLeft("abc", 5))
        Assert.Equal("ab", Form33.sLeft("abc", 2))
        Assert.Equal("abc", Form33.sLeft("abc", 5))
        Assert.Equal("bc", Form23.sRight("abc", 2))
        Assert.Equal("abc", Form23.sRight("abc", 5))
        Assert.Equal("bc", Form33.sRight("abc", 2))
        Assert.Equal("abc", Form33.sRight("abc", 5))
    End Sub
End Class
