Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's default instances, private members, pixels and answers to
''' modal dialogs.
''' </summary>
Module Tools
    Function Forms() As 円周角2.My.MyProject.MyForms
        Return 円周角2.My.MyProject.Forms
    End Function

    Function Field(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Sub Invoke(o As Object, name As String, ParamArray args() As Object)
        Dim t As Type = o.GetType()
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing
            m = t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        m.Invoke(o, args)
    End Sub

    ''' <summary>Lets the shown forms paint.</summary>
    Sub Pump()
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    Function Dark(c As Color) As Boolean
        Return c.A > 100 AndAlso c.GetBrightness() < 0.5
    End Function

    ''' <summary>The right end of the dark pixels in the rectangle, or -1 where there are none.</summary>
    Function InkRight(bmp As Bitmap, r As Rectangle) As Integer
        For x = r.Right - 1 To r.Left Step -1
            For y = r.Top To r.Bottom - 1
                If Dark(bmp.GetPixel(x, y)) Then Return x
            Next
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Runs act and, for each modal dialog that opens meanwhile, calls seen and clicks the next of
    ''' the buttons named. Returns how many dialogs were answered.
    ''' </summary>
    Function Answer(act As Action, seen As Action, ParamArray buttons() As String) As Integer
        Dim k As Integer = 0
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f.Visible AndAlso k < buttons.Length Then
                        Dim b As Button = FindButton(f, buttons(k))
                        If b Is Nothing Then Continue For
                        k += 1
                        seen?.Invoke()
                        b.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        t.Start()
        act()
        t.Stop()
        Return k
    End Function

    ''' <summary>
    ''' What another program reads from the clipboard as target t. Mono offers an image there as
    ''' the targets PIXMAP and BITMAP.
    ''' </summary>
    Function Xclip(t As String) As String
        Pump()
        Dim p As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -o -t " & t) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim o As Task(Of String) = p.StandardOutput.ReadToEndAsync()
        Do Until p.HasExited
            Application.DoEvents()
        Loop
        Return o.Result
    End Function

    Function FindButton(c As Control, text As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then Return child
            Dim b As Button = FindButton(child, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function
End Module
