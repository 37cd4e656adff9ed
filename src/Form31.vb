''' <summary>
''' Problem sheet 3: twelve two-step figures, problem n of kind ((n - 1) Mod 3) + 1. The answers
''' and the given angles are kept for the answer sheet Form33.
''' </summary>
Public Class Form31
    Dim img As New Bitmap(600, 800)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim fnt As New Font("ＭＳ 明朝", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fntcc As New Font("Times New Roman", 18, FontStyle.Italic)
    Dim pen1b As New Pen(Color.Black, 1)
    ''' <summary>
    ''' Slots 1 to 12 hold each answer, and monkotas holds the given angles, two of them joined by a
    ''' comma for kinds 2 and 3.
    ''' </summary>
    Public monkota(25) As Integer
    Public monkotas(25) As String

    Private Sub Form31_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Randomize()
        g.FillRectangle(Brushes.White, 0, 0, img.Width, img.Height)
        For n = 1 To 12
            mondai(n)
        Next
        PictureBox1.Image = img
    End Sub

    Sub mondai(n As Integer)
        Dim a, b As Integer
        Dim o As PointF = waku(g, fnt, pen1b, n)
        Dim pa, pb, pc, pd, pp As PointF
        Select Case (n - 1) Mod 3 + 1
            Case 1 '半径で二等辺三角形
                ' OA = OB makes both base angles b, so the central angle AOB is 180 - 2b and the
                ' inscribed angle at the top is 90 - b; b = 30 gives x = 60.
                b = Int(Rnd() * 11) * 5 + 20
                pa = ten(o, 360 - b) : pb = ten(o, 180 + b) : pc = ten(o, 90)
                g.DrawLines(pen1b, {pa, o, pb, pa, pc, pb})
                kaku(g, fntt, pa, o, pb, b & "°")
                kaku(g, fntcc, pc, pa, pb, "x")
                monkota(n) = 90 - b
                monkotas(n) = CStr(b)
            Case 2 '交わる弦と三角形の外角
                ' x, the angle BPC, is an exterior angle of triangle ABP; its angle at A is a, and
                ' its angle at B equals the marked angle ACD on the same arc AD, so a = 30 and b =
                ' 40 give 70.
                a = Int(Rnd() * 9) * 5 + 20
                b = Int(Rnd() * 9) * 5 + 20
                pa = ten(o, 90 + b) : pb = ten(o, 270 - a) : pc = ten(o, 270 + a) : pd = ten(o, 90 - b)
                g.DrawLines(pen1b, {pb, pa, pc, pd, pb})
                ' AC and BD are mirror images in the vertical line through O, so they cross on it.
                pp = New PointF(o.X, pa.Y + (pc.Y - pa.Y) * (o.X - pa.X) / (pc.X - pa.X))
                kaku(g, fntt, pa, pb, pc, a & "°")
                kaku(g, fntt, pc, pa, pd, b & "°")
                kaku(g, fntcc, pp, pb, pc, "x")
                monkota(n) = a + b
                monkotas(n) = a & "," & b
            Case 3 '四角形と対角線
                ' B sees arc A-D of 2a and arc D-C of 2b, so angle ABC is a + b and the opposite
                ' angle at D is 180 - a - b; a = 20 and b = 30 give 130.
                a = Int(Rnd() * 7) * 5 + 20
                b = Int(Rnd() * 7) * 5 + 20
                pb = ten(o, 90) : pc = ten(o, 270 - a - b) : pd = ten(o, 270 - a + b) : pa = ten(o, 270 + a + b)
                g.DrawPolygon(pen1b, {pa, pb, pc, pd})
                g.DrawLine(pen1b, pb, pd)
                kaku(g, fntt, pb, pa, pd, a & "°")
                kaku(g, fntt, pb, pd, pc, b & "°")
                kaku(g, fntcc, pd, pa, pc, "x")
                monkota(n) = 180 - a - b
                monkotas(n) = a & "," & b
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form33.Close() '開いている答えは閉じ、今の問題の答えを読み直す
        Form33.Show()
    End Sub
End Class
