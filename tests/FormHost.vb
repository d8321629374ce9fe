<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: each test gets a shown Form1 on a UI thread of its own, and
''' these helpers pump its messages, answer its modal dialogs and act on the X display.
''' </summary>
Module FormHost

    Sub WithForm(test As Action(Of Form1))
        Dim failure As Exception = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           Try
                                               Using f As New Form1()
                                                   f.Show()
                                                   Application.DoEvents()
                                                   test(f)
                                               End Using
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Pumps messages until done holds or the time runs out; returns done's last value.</summary>
    Function WaitFor(done As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Date.Now < deadline
        Return done()
    End Function

    ''' <summary>Hands the next modal dialog to answer, from a timer that ticks inside its message loop.</summary>
    Sub AnswerNextDialog(answer As Action(Of Form))
        Dim tick As New Timer() With {.Interval = 100}
        AddHandler tick.Tick, Sub()
                                  Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal)
                                  If dialog Is Nothing Then Return
                                  tick.Dispose()
                                  answer(dialog)
                              End Sub
        tick.Start()
    End Sub

    Function ButtonOf(dialog As Form, text As String) As Button
        Return dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text)
    End Function

    ''' <summary>Raises a control's event as the control itself does, e.g. Raise(slider, "OnScroll", EventArgs.Empty).</summary>
    Sub Raise(control As Control, method As String, e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    Function Rgb(c As Color) As Integer
        Return c.ToArgb() And &HFFFFFF
    End Function

    Function Rgb(r As Integer, g As Integer, b As Integer) As Integer
        Return Rgb(Color.FromArgb(r, g, b))
    End Function

    ''' <summary>Runs xdotool on the X display, e.g. to press the left button somewhere on the screen.</summary>
    Sub XDoTool(arguments As String)
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            tool.WaitForExit()
        End Using
    End Sub

    Sub ClickScreen(x As Integer, y As Integer)
        ' Held long enough for the hook stand-in, which polls the display, to see the press.
        XDoTool($"mousemove {x} {y} mousedown 1 sleep 0.2 mouseup 1")
    End Sub

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Function XCloseDisplay(display As IntPtr) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libXfixes.so.3")>
    Private Function XFixesGetCursorImage(display As IntPtr) As IntPtr
    End Function

    ''' <summary>The name of the cursor shown over the bare screen at the top left, read with XFixes.</summary>
    Function ScreenCursor() As String
        XDoTool("mousemove 2 2")
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' In XFixesCursorImage the name pointer follows six 16-bit fields and four pointer-sized ones.
        Dim name As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(Runtime.InteropServices.Marshal.ReadIntPtr(XFixesGetCursorImage(display), 40))
        XCloseDisplay(display)
        Return name
    End Function

    ''' <summary>A borderless window of one colour at the top left of the screen, clear of Form1.</summary>
    Function ShowPatch(colour As Color) As Form
        Dim patch As New Form() With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
            .Bounds = New Rectangle(10, 10, 50, 50), .BackColor = colour, .TopMost = True, .ShowInTaskbar = False}
        patch.Show()
        WaitFor(Function() False, 0.5)
        Return patch
    End Function

End Module
