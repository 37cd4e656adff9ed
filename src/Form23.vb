' Builds a sheet of twelve numbered entries, each of the form ∠x=value°, from values copied out of
' Form21, and shows it in PictureBox1; the form can also be printed or the picture copied to the
' clipboard. Form23_Load writes the sheet onto img3 through g3 using gyou23, then scales img3 into
' img, which becomes the PictureBox image, so img3 must be finished before that scaling step.
' gyou, gyou2 and gyou23 read a small character markup and lay it out one glyph at a time, keeping
' a running pen offset and wrapping lines; gyou and gyou2 draw on img through g instead. Printing
' copies the form's on-screen pixels into memoryImage, which the PrintPage handler draws and
' PrintForm disposes.
Imports System.Drawing.Printing
Public Class Form23
    ''' <summary>
    ''' Counts the bytes the text takes in Shift_JIS. Layout compares this with the character count:
    ''' "A" gives 1 = 1 and is treated as narrow, while "角" gives 2 ≠ 1 and is treated as wide.
    ''' </summary>
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        Return (System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget))
    End Function
    ''' <summary>
    ''' Returns the last iLength characters, or the whole string when iLength is longer than it; for
    ''' example ("abcdef", 2) gives "ef" and ("ab", 5) gives "ab".
    ''' </summary>
    Public Shared Function sRight(ByVal stTarget As String, ByVal iLength As Integer) As String
        If Not iLength > stTarget.Length Then
            Return stTarget.Substring(stTarget.Length - iLength)
        Else
            Return stTarget
        End If
    End Function
    ''' <summary>
    ''' Returns the first iLength characters, or the whole string when iLength is longer than it;
    ''' for example ("abcdef", 2) gives "ab".
    ''' </summary>
    Public Shared Function sLeft(ByVal stTarget As String, ByVal iLength As Integer) As String
        If Not iLength > stTarget.Length Then
            Return stTarget.Substring(0, iLength)
        Else
            Return stTarget
        End If
    End Function
    ''' <summary>
    ''' Holds the form capture between PrintForm and the PrintPage handler; PrintForm replaces and
    ''' disposes it on every call.
    ''' </summary>
    Private memoryImage As Bitmap
    ''' <summary>
    ''' img (800×800) is the bitmap PictureBox1 shows, and gyou and gyou2 draw on it through g; img3
    ''' (1000×800) holds the full-size sheet drawn by gyou23 through g3.
    ''' </summary>
    Dim img As New Bitmap(800, 800)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(100, 100)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    Dim img3 As New Bitmap(1000, 800)
    Dim g3 As Graphics = Graphics.FromImage(img3)

    ''' <summary>
    ''' fntcc (italic) is used for lowercase letters, fntt (small) for the superscript digits, and
    ''' fnt for everything else, including fraction parts and punctuation.
    ''' </summary>
    Dim fntc As New Font("Times New Roman", 26)
    Dim fntcc As New Font("Times New Roman", 23, _
                FontStyle.Italic)
    Dim fnt As New Font("ＭＳ 明朝", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen2b As New Pen(Color.Black, 2)
    ''' <summary>
    ''' Indexes run 0 to 25; Form23_Load fills only 1 to 20 from Form21 and draws only 1 to 12, so
    ''' the other slots keep their default values.
    ''' </summary>
    Dim monkota(25) As Integer
    Dim monkotas(25) As String
    ''' <summary>
    ''' The image is captured before the print dialog opens, so the dialog does not appear in it.
    ''' pd.Print runs the PrintPage handler before it returns, so memoryImage is disposed only after
    ''' its last use, and it is disposed, with pd and the dialog, even when printing is cancelled or
    ''' throws.
    ''' </summary>
    Public Sub PrintForm(ByVal frm As Form)
        ' フォームのグラフィック イメージを取得し、memoryImage に格納する。
        memoryImage = CaptureControl(frm)
        'PrintDocumentオブジェクトの作成
        Dim pd As New PrintDocument()
        '印刷ボタンがクリックされたときのイベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage
        'PrintDocumentをPrintDialogのDocumentプロパティに設定
        Dim dgPrint As New PrintDialog()
        ' The dialog works on pd, so printer choices made in it apply to pd.Print.
        dgPrint.Document = pd
        '印刷ダイアログを表示する
        Try
            If dgPrint.ShowDialog() = DialogResult.OK Then
                '印刷ボタンがクリックされたとき、印刷を開始する
                pd.Print()
            End If
        Finally
            ' 後処理。
            memoryImage.Dispose()
            pd.Dispose()
            dgPrint.Dispose()
        End Try
    End Sub 'PrintForm

    ' コントロールのグラフィック イメージをキャプチャする。
    Public Function CaptureControl(ByVal ctrl As Control) As Bitmap
        ' Copies whatever is currently painted in the control's client area into a new bitmap of
        ' the same size, starting at (0,0). The caller owns the returned bitmap and must dispose
        ' it.
        Dim g As Graphics = ctrl.CreateGraphics()
        ' Passing g makes the bitmap's resolution match the screen surface it is copied from.
        Dim memoryImage As New Bitmap(ctrl.ClientRectangle.Width, _
                  ctrl.ClientRectangle.Height, g)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        ' GetHdc locks each Graphics for GDI use. Both handles must be released before either
        ' Graphics is disposed or used for GDI+ drawing again, which is why the releases come
        ' before the Dispose calls.
        Dim dc1 As IntPtr = g.GetHdc()
        Dim dc2 As IntPtr = memoryGraphics.GetHdc()
        ' The full bitmap size is copied from source (0,0) to destination (0,0); the Boolean
        ' result is ignored, so a failed copy leaves a blank bitmap rather than raising an error.
        BitBlt(dc2, 0, 0, memoryImage.Width, memoryImage.Height, _
               dc1, 0, 0, SRCCOPY)
        g.ReleaseHdc(dc1)
        memoryGraphics.ReleaseHdc(dc2)
        memoryGraphics.Dispose()
        g.Dispose()
        Return memoryImage
    End Function
    <System.Runtime.InteropServices.DllImport("gdi32.dll")>
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, _
        ByVal nXDest As Integer, ByVal nYDest As Integer, _
        ByVal nWidth As Integer, ByVal nHeight As Integer, _
        ByVal hdcSrc As IntPtr, _
        ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
        ByVal dwRop As Integer) As Boolean
    End Function
    ''' <summary>
    ''' The standard GDI raster operation that copies source pixels to the destination unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020

    ' PrintDocumentオブジェクトのPrintPageイベント
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
            ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' フォームのイメージを描画する。
        e.Graphics.DrawImage(memoryImage, 75, 75)
    End Sub 'PrintDocument1_PrintPage

    ''' <summary>
    ''' The button is hidden and the background set to white before the capture, so neither shows in
    ''' the printout. Both are restored afterwards.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim iro As Color = Me.BackColor
        Button1.Hide()
        Me.BackColor = Color.White
        ' Lets pending paint messages run, so the hidden button and white background are actually
        ' on screen before CaptureControl copies the pixels; without this the capture can still
        ' show the old state.
        Application.DoEvents()
        PrintForm(Me)
        Me.BackColor = iro
        Button1.Show()
    End Sub

    ''' <summary>
    ''' Draws st on img from (0,0), taking one character from the front of st on each pass.
    ''' Lowercase a–z is drawn in italic 6 px higher with a 15 px advance, "^" becomes a small
    ''' superscript "2" with a 12 px advance, and anything else uses fnt with 15 px for single-byte
    ''' or 28 px for double-byte characters. spase counts half-width columns: with su = 3, three
    ''' double-byte characters reach spase = 6. That does not wrap here, because gyou needs more
    ''' than su*2, while gyou2 wraps at su*2 or more.
    ''' </summary>
    Sub gyou(ByVal st As String, ByVal su As Integer)
        Dim beki, spase, d, suu As Integer
        d = 40  '行間
        suu = 0
        beki = 0
        spase = 0
        ' The pass count is fixed at the starting length. Because st shrinks by one character on
        ' every pass, any extra removal must be balanced by padding, or Remove on an empty string
        ' throws.
        For i = 1 To st.Length
            '判定                                      DBCS   = "。" = 2バイト文字の最後の1バイト/1バイト半角カナ
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, beki, suu - 6)
                beki = beki + 15
                spase = spase + 1
            Else
                If Strings.Left(st, 1) = "^" Then
                    g.DrawString("2", fntt, Brushes.Black, beki + 3, suu)
                    beki = beki + 12
                    spase = spase + 1
                Else
                    g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, beki, suu)
                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                        beki = beki + 15
                        spase = spase + 1
                    Else
                        beki = beki + 28
                        spase = spase + 2
                    End If
                End If
            End If
            If spase > su * 2 Then
                ' Mid(st, 2, 1) is the character after the one just drawn. A trailing 。，,｡ is
                ' drawn at the end of the current line rather than starting the next one. The
                ' appended space replaces the extra character this consumes, so the fixed-count
                ' loop never removes from an empty string.
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, beki, suu)
                    st &= " "
                    st = st.Remove(0, 1)
                End If
                ' Wrap: x returns to 0 and y moves down by the 40 px line gap d.
                spase = 0
                suu = suu + d
                beki = 0
            End If
            st = st.Remove(0, 1) '文字列を切り捨てる
        Next
    End Sub
    Sub gyou2(ByVal xx As Integer, ByVal yy As Integer, ByVal st As String, ByVal su As Integer)
        Dim beki, spase, d, p As Integer
        d = 40  '行間
        yy = 12 + yy
        beki = 0
        spase = 0
        For i = 1 To st.Length
            Dim ma, ms, mb1, mb2 As String
            Dim mf, mf2 As Integer
            '判定                                      DBCS   = "。" = 2バイト文字の最後の1バイト/1バイト半角カナ
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + beki, yy - 6)
                beki = beki + 15
                spase = spase + 1
            Else
                If Strings.Left(st, 1) = "~" Then
                    g.DrawString("3", fntt, Brushes.Black, xx + beki + 3, yy)
                    beki = beki + 12
                    spase = spase + 1
                Else
                    If Strings.Left(st, 1) = "@" Then
                        ' Reads an "@text@" block. After the opening @ is dropped, p is the
                        ' position of the closing @, which must be present; otherwise p is -1 and
                        ' Strings.Left throws. The text between the marks is removed, leaving the
                        ' closing @ for the Remove at the end of the pass, and mb1.Length+2 spaces
                        ' are appended to make up for the extra characters consumed. Example:
                        ' "@AB@c" draws "AB", then leaves "@c" followed by spaces.
                        st = st.Remove(0, 1) & "   "
                        p = st.IndexOf("@")
                        mb1 = Strings.Left(st, p)
                        mb2 = ""
                        For a As Integer = 1 To mb1.Length + 2
                            mb2 &= " "
                        Next
                        st = st.Remove(0, p) & mb2
                        g.DrawString(mb1, fnt, Brushes.Black, xx + beki + 3, yy)
                        ' The block advances 16 px and one column per character, whatever each
                        ' character's real width.
                        beki = beki + mb1.Length * 16
                        spase = spase + mb1.Length
                    Else
                        If Strings.Left(st, 1) = "&" Then
                            g.DrawString("+", fnt, Brushes.Black, xx + beki + 3, yy - 2)
                            g.DrawString("-", fnt, Brushes.Black, xx + beki + 3, yy + 8)
                            beki = beki + 17
                            spase = spase + 1
                        Else
                            If Strings.Left(st, 1) = "^" Then
                                g.DrawString("2", fntt, Brushes.Black, xx + beki + 3, yy)
                                beki = beki + 12
                                spase = spase + 1
                            Else


                                If Strings.Left(st, 1) = "#" Then
                                    ' Parses "#num/den#": ma is the text before "/", ms is the
                                    ' text before the closing "#", which stays for the end-of-pass
                                    ' Remove. The padded strings lengthen st so later removals in
                                    ' the fixed-count loop still have characters to take. Both "/"
                                    ' and the closing "#" must be present, or Strings.Left gets -1
                                    ' and throws.
                                    st = st.Remove(0, 1) & " "
                                    p = st.IndexOf("/")
                                    ma = Strings.Left(st, p)
                                    st = st.Remove(0, p + 1) & "   　  "
                                    p = st.IndexOf("#")
                                    ms = Strings.Left(st, p)
                                    st = st.Remove(0, p) & "    　 "
                                    ' A numerator of "0" is drawn as a plain 0, and a denominator
                                    ' of "1" is drawn as the plain numerator; neither case gets a
                                    ' fraction bar.
                                    If ma = "0" Then
                                        g.DrawString("0", fnt, Brushes.Black, xx + beki, yy)
                                        beki = beki + 15
                                        spase = spase + 1
                                    Else
                                        If ms = "1" Then
                                            g.DrawString(ma, fnt, Brushes.Black, xx + beki, yy)
                                            beki = beki + ma.Length * 15
                                            spase = spase + ma.Length
                                        Else
                                            ' Stacked fraction: the numerator is drawn at yy-12,
                                            ' the denominator at yy+11 and the bar at yy+13. The
                                            ' shorter part is shifted right by 7 px per character
                                            ' of length difference. Example: ma="3", ms="12" gives
                                            ' mf=7 and mf2=2*13+5=31, so the bar runs from +5 to
                                            ' +38 and the pen advances 31+12=43 px and 3 columns.
                                            If ma.Length < ms.Length Then
                                                mf = (ms.Length - ma.Length) * 7
                                                g.DrawString(ma, fnt, Brushes.Black, xx + beki + 5 + mf, yy - 12)
                                                g.DrawString(ms, fnt, Brushes.Black, xx + beki + 5, 23 + yy - 12)
                                                mf2 = ms.Length * 13 + 5
                                                g.DrawLine(pen1b, xx + beki + 5, 25 + yy - 12, xx + beki + mf2 + 7, 25 + yy - 12)
                                                beki = beki + mf2 + 7 + 5
                                                spase = spase + ms.Length + 1
                                            Else
                                                mf = (ma.Length - ms.Length) * 7
                                                g.DrawString(ma, fnt, Brushes.Black, xx + beki + 5, yy - 12)
                                                g.DrawString(ms, fnt, Brushes.Black, xx + beki + 5 + mf, 23 + yy - 12)
                                                mf2 = ma.Length * 13 + 5
                                                g.DrawLine(pen1b, xx + beki + 5, 25 + yy - 12, xx + beki + mf2 + 7, 25 + yy - 12)
                                                beki = beki + mf2 + 7 + 5
                                                spase = spase + ma.Length + 1
                                            End If
                                        End If
                                    End If
                                Else

                                    g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + beki, yy)
                                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                                        beki = beki + 15
                                        spase = spase + 1
                                    Else
                                        beki = beki + 28
                                        spase = spase + 2
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' With su=15, as Form23_Load passes, a line wraps at 30 columns or once the pen passes
            ' 405 px.
            If spase >= su * 2 Or beki > 27 * su Then
                ' Same trailing-punctuation handling as in gyou: the mark stays on the current
                ' line, and one space is appended to replace the extra character consumed.
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + beki, yy)
                    st &= " "
                    st = st.Remove(0, 1)
                End If
                spase = 0
                yy = yy + d
                beki = 0
            End If
            st = st.Remove(0, 1) '文字列を切り捨てる
        Next
    End Sub
    ''' <summary>
    ''' Same markup and layout as gyou2, but draws on img3 through g3; any change to the markup
    ''' rules has to be made in both routines to keep them consistent.
    ''' </summary>
    Sub gyou23(ByVal xx As Integer, ByVal yy As Integer, ByVal st As String, ByVal su As Integer) ' 位置xx，ｙｙ
        Dim beki, spase, d, p As Integer
        d = 40  '行間
        yy = 12 + yy
        beki = 0
        spase = 0
        For i = 1 To st.Length
            Dim ma, ms, mb1, mb2 As String
            Dim mf, mf2 As Integer
            '判定                                      DBCS   = "。" = 2バイト文字の最後の1バイト/1バイト半角カナ
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g3.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + beki, yy - 6)
                beki = beki + 15
                spase = spase + 1
            Else
                If Strings.Left(st, 1) = "~" Then
                    g3.DrawString("3", fntt, Brushes.Black, xx + beki + 3, yy)
                    beki = beki + 12
                    spase = spase + 1
                Else
                    If Strings.Left(st, 1) = "@" Then
                        st = st.Remove(0, 1) & "   "
                        p = st.IndexOf("@")
                        mb1 = Strings.Left(st, p)
                        mb2 = ""
                        For a As Integer = 1 To mb1.Length + 2
                            mb2 &= " "
                        Next
                        st = st.Remove(0, p) & mb2
                        g3.DrawString(mb1, fnt, Brushes.Black, xx + beki + 3, yy)
                        beki = beki + mb1.Length * 16
                        spase = spase + mb1.Length
                    Else
                        If Strings.Left(st, 1) = "&" Then
                            g3.DrawString("+", fnt, Brushes.Black, xx + beki + 3, yy - 2)
                            g3.DrawString("-", fnt, Brushes.Black, xx + beki + 3, yy + 8)
                            beki = beki + 17
                            spase = spase + 1
                        Else
                            If Strings.Left(st, 1) = "^" Then
                                g3.DrawString("2", fntt, Brushes.Black, xx + beki + 3, yy)
                                beki = beki + 12
                                spase = spase + 1
                            Else


                                If Strings.Left(st, 1) = "#" Then
                                    st = st.Remove(0, 1) & " "
                                    p = st.IndexOf("/")
                                    ma = Strings.Left(st, p)
                                    st = st.Remove(0, p + 1) & "   　  "
                                    p = st.IndexOf("#")
                                    ms = Strings.Left(st, p)
                                    st = st.Remove(0, p) & "    　 "
                                    ' A numerator of "0" or a denominator of "1" is drawn without
                                    ' a fraction bar, as in gyou2.
                                    If ma = "0" Then
                                        g3.DrawString("0", fnt, Brushes.Black, xx + beki, yy)
                                        beki = beki + 15
                                        spase = spase + 1
                                    Else
                                        If ms = "1" Then
                                            g3.DrawString(ma, fnt, Brushes.Black, xx + beki, yy)
                                            beki = beki + ma.Length * 15
                                            spase = spase + ma.Length
                                        Else
                                            ' Centres the shorter part of the fraction over the
                                            ' longer one by 7 px per character of length
                                            ' difference; the bar length comes from the longer
                                            ' part.
                                            If ma.Length < ms.Length Then
                                                mf = (ms.Length - ma.Length) * 7
                                                g3.DrawString(ma, fnt, Brushes.Black, xx + beki + 5 + mf, yy - 12)
                                                g3.DrawString(ms, fnt, Brushes.Black, xx + beki + 5, 23 + yy - 12)
                                                mf2 = ms.Length * 13 + 5
                                                g3.DrawLine(pen1b, xx + beki + 5, 25 + yy - 12, xx + beki + mf2 + 7, 25 + yy - 12)
                                                beki = beki + mf2 + 7 + 5
                                                spase = spase + ms.Length + 1
                                            Else
                                                mf = (ma.Length - ms.Length) * 7
                                                g3.DrawString(ma, fnt, Brushes.Black, xx + beki + 5, yy - 12)
                                                g3.DrawString(ms, fnt, Brushes.Black, xx + beki + 5 + mf, 23 + yy - 12)
                                                mf2 = ma.Length * 13 + 5
                                                g3.DrawLine(pen1b, xx + beki + 5, 25 + yy - 12, xx + beki + mf2 + 7, 25 + yy - 12)
                                                beki = beki + mf2 + 7 + 5
                                                spase = spase + ma.Length + 1
                                            End If
                                        End If
                                    End If
                                Else

                                    g3.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + beki, yy)
                                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                                        beki = beki + 15
                                        spase = spase + 1
                                    Else
                                        beki = beki + 28
                                        spase = spase + 2
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' With su=15, a line wraps at 30 columns or once the pen passes 405 px; the entries
            ' drawn by Form23_Load are much shorter than this.
            If spase >= su * 2 Or beki > 27 * su Then
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g3.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + beki, yy)
                    st &= " "
                    st = st.Remove(0, 1)
                End If
                spase = 0
                yy = yy + d
                beki = 0
            End If
            st = st.Remove(0, 1) '文字列を切り捨てる
        Next
    End Sub

    Private Sub Form23_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For n = 1 To 20
            ' Reads Form21's arrays, so those values must be set before this form loads; only
            ' entries 1 to 20 are copied.
            monkota(n) = Form21.monkota(n)
            monkotas(n) = Form21.monkotas(n)
        Next
        ' A new Bitmap starts transparent, so the sheet is filled white before any text is drawn.
        g3.FillRectangle(Brushes.White, 0, 0, img3.Width, img3.Height)
        Dim i As Integer
        ' Entries are laid out three per row at x = 0, 300 and 600, with the value 50 px right of
        ' its label; rows start at y = 20 and are 40 px apart. gyou23 is passed i-13 because it
        ' adds 12 itself, so for the first row it draws at y = 19. Example: "∠x=45°" advances 28
        ' (∠) + 15 (italic x) + 15 + 15 + 15 + 28 (°) = 116 px.
        i = 20
        g3.DrawString("１．", fnt, Brushes.Black, 0, i)
        gyou23(50, i - 13, "∠x=" & monkota(1) & "°", 15)
        g3.DrawString("２．", fnt, Brushes.Black, 300, i)
        gyou23(350, i - 13, "∠x=" & monkota(2) & "°", 15)
        g3.DrawString("３．", fnt, Brushes.Black, 600, i)
        gyou23(650, i - 13, "∠x=" & monkota(3) & "°", 15)

        i = 60
        g3.DrawString("４．", fnt, Brushes.Black, 0, i)
        gyou23(50, i - 13, "∠x=" & monkota(4) & "°", 15)
        g3.DrawString("５．", fnt, Brushes.Black, 300, i)
        gyou23(350, i - 13, "∠x=" & monkota(5) & "°", 15)
        g3.DrawString("６．", fnt, Brushes.Black, 600, i)
        gyou23(650, i - 13, "∠x=" & monkota(6) & "°", 15)

        i = 100
        g3.DrawString("７．", fnt, Brushes.Black, 0, i)
        gyou23(50, i - 13, "∠x=" & monkota(7) & "°", 15)
        g3.DrawString("８．", fnt, Brushes.Black, 300, i)
        gyou23(350, i - 13, "∠x=" & monkota(8) & "°", 15)
        g3.DrawString("９．", fnt, Brushes.Black, 600, i)
        gyou23(650, i - 13, "∠x=" & monkota(9) & "°", 15)

        i = 140
        g3.DrawString("10．", fnt, Brushes.Black, 0, i)
        gyou23(50, i - 13, "∠x=" & monkota(10) & "°", 15)
        g3.DrawString("11．", fnt, Brushes.Black, 300, i)
        gyou23(350, i - 13, "∠x=" & monkota(11) & "°", 15)
        g3.DrawString("12．", fnt, Brushes.Black, 600, i)
        gyou23(650, i - 13, "∠x=" & monkota(12) & "°", 15)
        ' Scales the 1000×800 sheet into a 600×600 area of img, shrinking it by 0.6 horizontally
        ' and 0.75 vertically, so the displayed text is slightly narrowed.
        g.DrawImage(img3, 0, 0, 600, 600)
        ' PictureBox1 holds img itself, so anything drawn on img later through g appears in the
        ' picture once it is repainted.
        PictureBox1.Image = img
    End Sub


    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        ' Asks for confirmation first; the copy happens only when the user answers Yes.
        Dim bt As DialogResult = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If bt = DialogResult.Yes Then
            With PictureBox1
                If .Image IsNot Nothing Then
                    ' Passing True keeps the image on the clipboard after the application exits.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If
    End Sub
End Class
