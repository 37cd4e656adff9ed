''' <summary>
''' Drawing shared by the problem sheets: a cell with its number and circle, points on the circle,
''' and the angles written inside their corners.
''' </summary>
Module Zukei
    Const r As Integer = 70

    ''' <summary>
    ''' Draws the number of problem n and its circle of centre O in cell n (3 columns, 200 pixels
    ''' square), and returns O.
    ''' </summary>
    Function waku(g As Graphics, fnt As Font, pen As Pen, n As Integer) As PointF
        Dim o As New PointF(((n - 1) Mod 3) * 200 + 105, ((n - 1) \ 3) * 200 + 112)
        g.DrawString(If(n < 10, ChrW(&HFF10 + n), CStr(n)) & "．", fnt, Brushes.Black, o.X - 100, o.Y - 107)
        g.DrawEllipse(pen, o.X - r, o.Y - r, 2 * r, 2 * r)
        g.FillEllipse(Brushes.Black, o.X - 2, o.Y - 2, 4, 4)
        Return o
    End Function

    ''' <summary>
    ''' The point at t degrees, counter-clockwise from east, on the circle of centre o.
    ''' </summary>
    Function ten(o As PointF, t As Double) As PointF
        Return New PointF(o.X + r * Math.Cos(t * Math.PI / 180), o.Y - r * Math.Sin(t * Math.PI / 180))
    End Function

    ''' <summary>
    ''' Marks the angle p1-v-p2 with an arc and writes st on its bisector, far enough from v to lie
    ''' inside the angle.
    ''' </summary>
    Sub kaku(g As Graphics, fnt As Font, v As PointF, p1 As PointF, p2 As PointF, st As String)
        Dim t1 As Double = Math.Atan2(p1.Y - v.Y, p1.X - v.X)
        Dim t2 As Double = Math.Atan2(p2.Y - v.Y, p2.X - v.X)
        Dim sweep As Double = (t2 - t1) * 180 / Math.PI
        If sweep > 180 Then sweep -= 360
        If sweep < -180 Then sweep += 360
        g.DrawArc(Pens.Black, v.X - 10, v.Y - 10, 20, 20, CSng(t1 * 180 / Math.PI), CSng(sweep))
        Dim bx As Double = Math.Cos(t1) + Math.Cos(t2)
        Dim by As Double = Math.Sin(t1) + Math.Sin(t2)
        Dim l As Double = Math.Sqrt(bx * bx + by * by) ' 2cos(θ/2)
        Dim d As Double = Math.Min(45, 16 / Math.Sqrt(1 - l * l / 4)) ' 16/sin(θ/2)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        g.DrawString(st, fnt, Brushes.Black, CSng(v.X + bx / l * d), CSng(v.Y + by / l * d), sf)
    End Sub
End Module
