''' <summary>
''' Problem sheet 2: twelve one-step figures, problem n of kind ((n - 1) Mod 4) + 1. The answers
''' and the given angles are kept for the answer sheet Form23.
''' </summary>
Public Class Form21
    ''' <summary>
    ''' Twelve 200-pixel cells, 3 across and 4 down, fill this 600 by 800 picture.
    ''' </summary>
    Dim img As New Bitmap(600, 800)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim fnt As New Font("ＭＳ 明朝", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fntcc As New Font("Times New Roman", 18, FontStyle.Italic)
    Dim pen1b As New Pen(Color.Black, 1)
    ''' <summary>
    ''' Slots 1 to 12 hold each problem's answer x, and monkotas holds the angle printed on the
    ''' figure.
    ''' </summary>
    Public monkota(25) As Integer
    Public monkotas(25) As String

    Private Sub Form21_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Seeds Rnd from the clock so each loaded sheet gets a new set.
        Randomize()
        g.FillRectangle(Brushes.White, 0, 0, img.Width, img.Height)
        For n = 1 To 12
            mondai(n)
        Next
        PictureBox1.Image = img
    End Sub

    Sub mondai(n As Integer)
        Dim a As Integer
        Dim o As PointF = waku(g, fnt, pen1b, n)
        Dim pa, pb, pc, pd As PointF
        Select Case (n - 1) Mod 4 + 1
            Case 1 '中心角から円周角
                ' a is 80 to 160 in steps of 10, so a / 2 is whole; the top point lies on the far
                ' arc, so a = 120 gives x = 60.
                a = (Int(Rnd() * 9) + 8) * 10
                pa = ten(o, 270 + a / 2) : pb = ten(o, 270 - a / 2) : pc = ten(o, 90)
                g.DrawLines(pen1b, {pa, o, pb, pc, pa})
                kaku(g, fntt, o, pa, pb, a & "°")
                kaku(g, fntcc, pc, pa, pb, "x")
                monkota(n) = a / 2
            Case 2 '円周角から中心角
                a = Int(Rnd() * 11) * 5 + 25
                pa = ten(o, 270 + a) : pb = ten(o, 270 - a) : pc = ten(o, 90)
                g.DrawLines(pen1b, {pa, o, pb, pc, pa})
                kaku(g, fntt, pc, pa, pb, a & "°")
                kaku(g, fntcc, o, pa, pb, "x")
                monkota(n) = 2 * a
            Case 3 '同じ弧に対する円周角
                a = Int(Rnd() * 11) * 5 + 25
                ' C and D both lie on the upper arc, so each sees arc AB of 2a under the same
                ' angle a.
                pa = ten(o, 270 + a) : pb = ten(o, 270 - a) : pc = ten(o, 60) : pd = ten(o, 120)
                g.DrawLines(pen1b, {pa, pc, pb, pd, pa})
                kaku(g, fntt, pc, pa, pb, a & "°")
                kaku(g, fntcc, pd, pa, pb, "x")
                monkota(n) = a
            Case 4 '円に内接する四角形
                ' A sees arc B-C-D of 2a, so its angle is a and the opposite angle at C is 180 -
                ' a; a = 100 gives x = 80.
                a = Int(Rnd() * 13) * 5 + 60
                pa = ten(o, 90) : pb = ten(o, 270 - a) : pc = ten(o, 270) : pd = ten(o, 270 + a)
                g.DrawPolygon(pen1b, {pa, pb, pc, pd})
                kaku(g, fntt, pa, pb, pd, a & "°")
                kaku(g, fntcc, pc, pb, pd, "x")
                monkota(n) = 180 - a
        End Select
        monkotas(n) = CStr(a)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form23.Close() '開いている答えは閉じ、今の問題の答えを読み直す
        Form23.Show()
    End Sub
End Class
