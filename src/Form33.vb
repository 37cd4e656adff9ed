' Builds an answer sheet from twelve angle answers read from Form31 and shows it in a picture box.
' The user can print the form or copy the picture to the clipboard. On load, gyou23 lays the
' answers out on the larger canvas img3, drawing text character by character with its own markup
' and wrapping. img3 is then scaled into img, the bitmap shown in PictureBox1. For printing,
' Button1_Click calls PrintForm, which calls CaptureControl to BitBlt the form's client area from
' the screen into memoryImage; PrintDocument1_PrintPage draws that capture during pd.Print, so
' memoryImage must be set before printing starts.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Public Class Form33
    ''' <summary>
    ''' Holds the screen capture made by PrintForm. PrintDocument1_PrintPage reads it while pd.Print
    ''' runs, and PrintForm disposes it afterwards.
    ''' </summary>
    Dim memoryImage As Bitmap
    ''' <summary>
    ''' Bitmap shown in PictureBox1. Form33_Load draws img3 into its top-left corner, and gyou and
    ''' gyou2 draw onto it directly through g.
    ''' </summary>
    Dim img As New Bitmap(800, 800)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(100, 100)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    ''' <summary>
    ''' Working canvas for the answer grid; gyou23 draws onto it through g3 at full size before it
    ''' is shrunk into img.
    ''' </summary>
    Dim img3 As New Bitmap(1000, 800)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    'フォント
    Dim fntc As New Font("Times New Roman", 26)
    ''' <summary>
    ''' Italic font for lowercase a to z, so the letters stand apart from the body text drawn in
    ''' fnt; fntt is the small font used for the superscript digits.
    ''' </summary>
    Dim fntcc As New Font("Times New Roman", 23, FontStyle.Italic)
    Dim fnt As New Font("ＭＳ 明朝", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)

    'ペン作成
    Dim pen1b As Pen = New Pen(Color.Black, 1)
    Dim pen2b As Pen = New Pen(Color.Black, 2)
    ''' <summary>
    ''' Indexed from 1. Form33_Load copies entries 1 to 20 from Form31 and draws only entries 1 to
    ''' 12.
    ''' </summary>
    Dim monkota(25) As Integer
    Dim monkotas(25) As String

    ''' <summary>
    ''' Counts Shift_JIS bytes, so one character gives 1 when half-width and 2 when full-width. The
    ''' drawing routines compare this with Len to choose a 15- or 28-pixel advance.
    ''' </summary>
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function
    ''' <summary>
    ''' Returns the last iLength characters, or the whole string when it is shorter; sRight("abcde",
    ''' 2) is "de" and sRight("abc", 5) is "abc".
    ''' </summary>
    Public Shared Function sRight(ByVal stTarget As String, ByVal iLength As Integer) As String
        If iLength <= stTarget.Length Then
            Return stTarget.Substring(stTarget.Length - iLength)
        Else
            Return stTarget
        End If
    End Function
    ''' <summary>
    ''' Counterpart of sRight that takes characters from the start; sLeft("abcde", 2) is "ab".
    ''' </summary>
    Public Shared Function sLeft(ByVal stTarget As String, ByVal iLength As Integer) As String
        If iLength <= stTarget.Length Then
            Return stTarget.Substring(0, iLength)
        Else
            Return stTarget
        End If
    End Function
    '印刷
    Public Sub PrintForm(ByVal frm As Form)
        'フォームのスクリーンイメージをとる
        memoryImage = CaptureControl(frm)
        'PrintDocumentオブジェクトの作成
        Dim pd As New System.Drawing.Printing.PrintDocument()
        'PrintPageイベントハンドラの追加
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage
        'PrintDialogオブジェクトの作成
        Dim dlg As New PrintDialog()
        'PrintDocumentを指定
        dlg.Document = pd
        '印刷の実行
        'ダイアログを表示する
        Try
            ' pd.Print only runs when the user accepts the dialog; cancelling goes straight to the
            ' disposal in Finally.
            If dlg.ShowDialog() = DialogResult.OK Then
                '印刷する
                pd.Print()
            End If
        Finally
            ' Printing finishes inside pd.Print, so the capture is no longer needed here. It is
            ' disposed, with the document and the dialog, whether the dialog was accepted or not
            ' and even when printing throws.
            memoryImage.Dispose()
            pd.Dispose()
            dlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the control's client area, as it currently appears on screen, into a new bitmap of
    ''' the same size. The caller owns the returned bitmap and disposes it, as PrintForm does.
    ''' </summary>
    Public Function CaptureControl(ByVal ctrl As System.Windows.Forms.Control) As System.Drawing.Bitmap
        'Controlに関連付けられたGrahicsオブジェクトを作成する
        Dim g As Graphics = ctrl.CreateGraphics()
        ' Bitmap作成する
        Dim bmp As New Bitmap(ctrl.ClientRectangle.Width, ctrl.ClientRectangle.Height, g)

        'BitmapのGraphicsオブジェクトを作成する
        Dim memg As Graphics = Graphics.FromImage(bmp)

        'Graphicsオブジェクトのデバイスコンテキストを取得する
        Dim dc1 As IntPtr = g.GetHdc()
        ' BitBlt needs both device contexts at once. Each HDC is released before its Graphics is
        ' disposed.
        Dim dc2 As IntPtr = memg.GetHdc()

        'BitBltをコールする
        BitBlt(dc2, 0, 0, bmp.Width, bmp.Height, dc1, 0, 0, SRCCOPY)

        'デバイスコンテキストを解放する
        g.ReleaseHdc(dc1)
        memg.ReleaseHdc(dc2)
        memg.Dispose()
        g.Dispose()

        CaptureControl = bmp
    End Function

    '印刷時
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        '余白Marginを(75, 75)に設定
        e.Graphics.DrawImage(memoryImage, 75, 75)

    End Sub

    ''' <summary>
    ''' Raster operation for BitBlt that copies source pixels to the destination unchanged.
    ''' </summary>
    Const SRCCOPY As Integer = &HCC0020

    Private Declare Function BitBlt Lib "gdi32.dll" (
        ByVal hdcDest As IntPtr,
        ByVal nXDest As Integer,
        ByVal nYDest As Integer,
        ByVal nWidth As Integer,
        ByVal nHeight As Integer,
        ByVal hdcSrc As IntPtr,
        ByVal nXSrc As Integer,
        ByVal nYSrc As Integer,
        ByVal dwRop As Integer) As Boolean

    'プリントアウト
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The button is hidden and the background set to white before the capture so the button
        ' does not appear in the printout. Afterwards the background is restored.
        Dim iro As Color = Me.BackColor
        Button1.Hide()
        Me.BackColor = Color.White
        ' Lets the form repaint with the button hidden and the white background before
        ' CaptureControl copies the screen; without this the capture could still show the old
        ' appearance.
        Application.DoEvents()
        PrintForm(Me)
        Me.BackColor = iro
        Button1.Show()
        '印刷
    End Sub


    Sub gyou(st As String, su As Integer)
        Dim xx, py As Integer
        py = 0
        xx = 0
        Dim x2 As Integer = 0
        For i = 1 To st.Length
            ' Lowercase letters use the italic font raised 6 pixels, and "^" becomes a small
            ' superscript 2.
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx, py - 6)
                xx = xx + 15
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "^" Then
                g.DrawString("2", fntt, Brushes.Black, xx + 3, py)
                xx = xx + 12
                x2 = x2 + 1
            Else
                g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx, py)
                If Len(Strings.Left(st, 1)) = LenB(Strings.Left(st, 1)) Then
                    xx = xx + 15
                    x2 = x2 + 1
                Else
                    xx = xx + 28
                    x2 = x2 + 2
                End If

            End If
            ' When the line is full and the next character is a closing mark such as "。" or ",",
            ' that mark is drawn at the end of this line instead of starting the next. The current
            ' character is removed and a space appended, so the removal at the loop end drops the
            ' mark while st keeps enough characters for the remaining passes.
            If x2 > su * 2 Then
                If (Mid(st, 2, 1) = "。") Or (Mid(st, 2, 1) = "，") Or (Mid(st, 2, 1) = ",") Or (Mid(st, 2, 1) = "｡") Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx, py)
                    st = st & " "
                    st = st.Remove(0, 1)
                End If

                x2 = 0
                py = py + 40
                xx = 0

            End If

            st = st.Remove(0, 1)
        Next
    End Sub
    Sub gyou2(xxx As Integer, yyy As Integer, st As String, su As Integer)
        Dim xx As Integer
        Dim d As Integer = 40
        yyy = 12 + yyy
        xx = 0
        Dim x2 As Integer = 0
        Dim i, p, HH As Integer
        Dim bun, bun2 As String
        Dim bun22 As String
        For s = 1 To st.Length
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xxx + xx, yyy - 6)
                xx = xx + 15
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "~" Then
                g.DrawString("3", fntt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + 12
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "@" Then
                ' For "@ab@", removing the opening "@" leaves "ab@", so i is 2 and bun is "ab".
                ' Removing i characters leaves the closing "@" in front, and the loop-end removal
                ' drops it. The appended spaces keep st long enough for the passes that remain
                ' after several characters are consumed in one pass.
                st = st.Remove(0, 1) & "   "
                i = st.IndexOf("@")
                bun = Strings.Left(st, i)
                bun22 = ""
                For ii = 1 To bun.Length + 2
                    bun22 &= " "
                Next
                st = st.Remove(0, i) & bun22
                g.DrawString(bun, fnt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + bun.Length * 16
                x2 = x2 + bun.Length
            ElseIf Strings.Left(st, 1) = "&" Then
                g.DrawString("+", fnt, Brushes.Black, xxx + xx + 3, yyy - 2)
                g.DrawString("-", fnt, Brushes.Black, xxx + xx + 3, yyy + 8)
                xx = xx + 17
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "^" Then
                g.DrawString("2", fntt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + 12
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "#" Then
                ' Parses "#num/den#". For "#3/4#", bun is "3" and bun2 is "4", and st is left
                ' starting at the closing "#". Spaces are appended so later passes do not run out
                ' of characters.
                st = st.Remove(0, 1) & " "
                i = st.IndexOf("/")
                bun = Strings.Left(st, i)
                st = st.Remove(0, i + 1) & "   　  "
                i = st.IndexOf("#")
                bun2 = Strings.Left(st, i)
                st = st.Remove(0, i) & "    　 "
                ' A numerator of "0" prints just "0", and a denominator of "1" prints the
                ' numerator alone, so neither is drawn as a stacked fraction.
                If bun = "0" Then
                    '分数が　０ の時
                    g.DrawString("0", fnt, Brushes.Black, xxx + xx, yyy)
                    xx = xx + 15
                    x2 = x2 + 1
                ElseIf bun2 = "1" Then
                    '分数の分母が 1 の時
                    g.DrawString(bun, fnt, Brushes.Black, xxx + xx, yyy)
                    xx = xx + bun.Length * 15
                    x2 = x2 + bun.Length
                ElseIf bun.Length < bun2.Length Then
                    '小さい分数の時
                    p = (bun2.Length - bun.Length) * 7
                    g.DrawString(bun, fnt, Brushes.Black, xxx + xx + 5 + p, yyy - 12)
                    g.DrawString(bun2, fnt, Brushes.Black, xxx + xx + 5, 23 + yyy - 12)
                    HH = bun2.Length * 13 + 5
                    g.DrawLine(pen1b, xxx + xx + 5, 25 + yyy - 12, xxx + xx + HH + 7, 25 + yyy - 12)
                    ' For "#12/345#", p is 7 and HH is 3 * 13 + 5 = 44, so the position advances
                    ' 44 + 12 = 56 pixels and x2 grows by 4.
                    xx = xx + HH + 7 + 5
                    x2 = x2 + bun2.Length + 1
                Else
                    '大きい分数の時
                    p = (bun.Length - bun2.Length) * 7
                    g.DrawString(bun, fnt, Brushes.Black, xxx + xx + 5, yyy - 12)
                    g.DrawString(bun2, fnt, Brushes.Black, xxx + xx + 5 + p, 23 + yyy - 12)
                    HH = bun.Length * 13 + 5
                    g.DrawLine(pen1b, xxx + xx + 5, 25 + yyy - 12, xxx + xx + HH + 7, 25 + yyy - 12)
                    xx = xx + HH + 7 + 5
                    x2 = x2 + bun.Length + 1
                End If

            Else
                g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xxx + xx, yyy)
                If Len(Strings.Left(st, 1)) = LenB(Strings.Left(st, 1)) Then
                    xx = xx + 15
                    x2 = x2 + 1
                Else
                    xx = xx + 28
                    x2 = x2 + 2
                End If

            End If
            ' Either limit ends the line: x2 caps the count of half-width units, and xx caps the
            ' pixel width, which fractions and "@" runs can reach before the unit count does.
            If x2 >= su * 2 Or xx > 27 * su Then
                If (Mid(st, 2, 1) = "。") Or (Mid(st, 2, 1) = "，") Or (Mid(st, 2, 1) = ",") Or (Mid(st, 2, 1) = "｡") Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xxx + xx, yyy)
                    st = st & " "
                    st = st.Remove(0, 1)
                End If
                x2 = 0
                yyy = yyy + d
                xx = 0

            End If

            st = st.Remove(0, 1)
        Next
    End Sub
    ''' <summary>
    ''' Same layout and markup rules as gyou2, but drawn onto img3 through g3 instead of img;
    ''' Form33_Load uses it for the answer grid.
    ''' </summary>
    Sub gyou23(xxx As Integer, yyy As Integer, st As String, su As Integer)
        Dim xx As Integer
        Dim d As Integer = 40
        yyy = 12 + yyy
        xx = 0
        Dim x2 As Integer = 0
        Dim i, p, HH As Integer
        Dim bun, bun2 As String
        Dim bun22 As String
        For s = 1 To st.Length
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g3.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xxx + xx, yyy - 6)
                xx = xx + 15
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "~" Then
                g3.DrawString("3", fntt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + 12
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "@" Then
                st = st.Remove(0, 1) & "   "
                i = st.IndexOf("@")
                bun = Strings.Left(st, i)
                bun22 = ""
                For ii = 1 To bun.Length + 2
                    bun22 &= " "
                Next
                st = st.Remove(0, i) & bun22
                g3.DrawString(bun, fnt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + bun.Length * 16
                x2 = x2 + bun.Length
            ElseIf Strings.Left(st, 1) = "&" Then
                g3.DrawString("+", fnt, Brushes.Black, xxx + xx + 3, yyy - 2)
                g3.DrawString("-", fnt, Brushes.Black, xxx + xx + 3, yyy + 8)
                xx = xx + 17
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "^" Then
                g3.DrawString("2", fntt, Brushes.Black, xxx + xx + 3, yyy)
                xx = xx + 12
                x2 = x2 + 1
            ElseIf Strings.Left(st, 1) = "#" Then
                st = st.Remove(0, 1) & " "
                i = st.IndexOf("/")
                bun = Strings.Left(st, i)
                st = st.Remove(0, i + 1) & "   　  "
                i = st.IndexOf("#")
                bun2 = Strings.Left(st, i)
                st = st.Remove(0, i) & "    　 "
                If bun = "0" Then
                    '分数が　０ の時
                    g3.DrawString("0", fnt, Brushes.Black, xxx + xx, yyy)
                    xx = xx + 15
                    x2 = x2 + 1
                ElseIf bun2 = "1" Then
                    '分数の分母が 1 の時
                    g3.DrawString(bun, fnt, Brushes.Black, xxx + xx, yyy)
                    xx = xx + bun.Length * 15
                    x2 = x2 + bun.Length
                ElseIf bun.Length < bun2.Length Then
                    '小さい分数の時
                    p = (bun2.Length - bun.Length) * 7
                    g3.DrawString(bun, fnt, Brushes.Black, xxx + xx + 5 + p, yyy - 12)
                    g3.DrawString(bun2, fnt, Brushes.Black, xxx + xx + 5, 23 + yyy - 12)
                    HH = bun2.Length * 13 + 5
                    g3.DrawLine(pen1b, xxx + xx + 5, 25 + yyy - 12, xxx + xx + HH + 7, 25 + yyy - 12)
                    xx = xx + HH + 7 + 5
                    x2 = x2 + bun2.Length + 1
                Else
                    '大きい分数の時
                    p = (bun.Length - bun2.Length) * 7
                    g3.DrawString(bun, fnt, Brushes.Black, xxx + xx + 5, yyy - 12)
                    g3.DrawString(bun2, fnt, Brushes.Black, xxx + xx + 5 + p, 23 + yyy - 12)
                    HH = bun.Length * 13 + 5
                    g3.DrawLine(pen1b, xxx + xx + 5, 25 + yyy - 12, xxx + xx + HH + 7, 25 + yyy - 12)
                    xx = xx + HH + 7 + 5
                    x2 = x2 + bun.Length + 1
                End If

            Else
                g3.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xxx + xx, yyy)
                If Len(Strings.Left(st, 1)) = LenB(Strings.Left(st, 1)) Then
                    xx = xx + 15
                    x2 = x2 + 1
                Else
                    xx = xx + 28
                    x2 = x2 + 2
                End If

            End If
            If x2 >= su * 2 Or xx > 27 * su Then
                If (Mid(st, 2, 1) = "。") Or (Mid(st, 2, 1) = "，") Or (Mid(st, 2, 1) = ",") Or (Mid(st, 2, 1) = "｡") Then
                    g3.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xxx + xx, yyy)
                    st = st & " "
                    st = st.Remove(0, 1)
                End If
                x2 = 0
                yyy = yyy + d
                xx = 0

            End If

            st = st.Remove(0, 1)
        Next
    End Sub
    ''' <summary>
    ''' Copies the answers from Form31, paints img3 white, then lays out answers 1 to 12 in four
    ''' rows of three. Columns start at x 0, 300 and 600, and rows at y 20 to 140, 40 pixels apart.
    ''' Each number label is drawn at y and its answer text at y - 13, which gyou23 moves back down
    ''' by 12. With su = 15, a line wraps only after 30 half-width units or 405 pixels, so short
    ''' answers stay on one line.
    ''' </summary>
    Private Sub Form33_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim y As Integer
        For j = 1 To 20
            monkota(j) = Form31.monkota(j)
            monkotas(j) = Form31.monkotas(j)

        Next
        g3.FillRectangle(Brushes.White, 0, 0, img3.Width, img3.Height)

        y = 20
        g3.DrawString("１．", fnt, Brushes.Black, 0, y)
        gyou23(50, y - 13, "∠x=" & monkota(1) & "°", 15)
        g3.DrawString("２．", fnt, Brushes.Black, 300, y)
        gyou23(350, y - 13, "∠x=" & monkota(2) & "°", 15)
        g3.DrawString("３．", fnt, Brushes.Black, 600, y)
        gyou23(650, y - 13, "∠x=" & monkota(3) & "°", 15)

        y = 60
        g3.DrawString("４．", fnt, Brushes.Black, 0, y)
        gyou23(50, y - 13, "∠x=" & monkota(4) & "°", 15)
        g3.DrawString("５．", fnt, Brushes.Black, 300, y)
        gyou23(350, y - 13, "∠x=" & monkota(5) & "°", 15)
        g3.DrawString("６．", fnt, Brushes.Black, 600, y)
        gyou23(650, y - 13, "∠x=" & monkota(6) & "°", 15)

        y = 100
        g3.DrawString("７．", fnt, Brushes.Black, 0, y)
        gyou23(50, y - 13, "∠x=" & monkota(7) & "°", 15)
        g3.DrawString("８．", fnt, Brushes.Black, 300, y)
        gyou23(350, y - 13, "∠x=" & monkota(8) & "°", 15)
        g3.DrawString("９．", fnt, Brushes.Black, 600, y)
        gyou23(650, y - 13, "∠x=" & monkota(9) & "°", 15)

        y = 140
        g3.DrawString("10．", fnt, Brushes.Black, 0, y)
        gyou23(50, y - 13, "∠x=" & monkota(10) & "°", 15)
        g3.DrawString("11．", fnt, Brushes.Black, 300, y)
        gyou23(350, y - 13, "∠x=" & monkota(11) & "°", 15)
        g3.DrawString("12．", fnt, Brushes.Black, 600, y)
        gyou23(650, y - 13, "∠x=" & monkota(12) & "°", 15)

        ' img3 is 1000 by 800 but is drawn into 600 by 600, so the grid is scaled by 0.6 across
        ' and 0.75 down before it is shown.
        g.DrawImage(img3, 0, 0, 600, 600)
        PictureBox1.Image = img
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As _
          System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick


        ' Asks before copying; answering No returns without touching the clipboard.
        Dim btn As System.Windows.Forms.DialogResult = MessageBox.Show(
     "クリックボードにコピーしますか？",
     "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If btn = System.Windows.Forms.DialogResult.Yes Then
            With PictureBox1
                If Not (.Image Is Nothing) Then
                    ' Passing True keeps the image on the clipboard after the application exits.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        Else
            Exit Sub
        End If
    End Sub

End Class
