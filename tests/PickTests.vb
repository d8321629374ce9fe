''' <summary>Picking a colour from the screen, with clicks and keys made on the X display.</summary>
Public Class PickTests

    ''' <summary>
    ''' The three channels all differ, so a pixel read with its channels swapped fails.
    ''' </summary>
    Private Shared ReadOnly Spot As Color = Color.FromArgb(12, 34, 56)

    <Fact>
    Sub PickReadsTheClickedPixelIntoThatSide()
        WithForm(Sub(f)
                     Using patch As Form = ShowPatch(Spot)
                         f.PickupBackcolorWithMouseToolStripMenuItem.PerformClick()
                         ' The patch spans 10 to 60 on both axes, so 35, 35 is its centre.
                         ClickScreen(35, 35)
                         ' The pick arrives only after messages are handled, so the label is
                         ' polled rather than checked at once.
                         Assert.True(WaitFor(Function() f.lblBgArvo.Text = "RGB(12, 34, 56)"))
                         Assert.Equal({12, 34, 56}, {f.tkbBgR.Value, f.tkbBgG.Value, f.tkbBgB.Value})
                         Assert.Equal({"12", "34", "56"}, {f.txtBgR.Text, f.txtBgG.Text, f.txtBgB.Text})
                         Assert.Equal(Rgb(Spot), Rgb(f.txtNaytto.BackColor))

                         f.PickUpForeColorWithMouseToolStripMenuItem.PerformClick()
                         ClickScreen(35, 35)
                         Assert.True(WaitFor(Function() f.lblFgArvo.Text = "RGB(12, 34, 56)"))
                         Assert.Equal({"12", "34", "56"}, {f.txtFgR.Text, f.txtFgG.Text, f.txtFgB.Text})
                         Assert.Equal(Rgb(Spot), Rgb(f.txtNaytto.ForeColor))
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Sub EscapeCancelsThePick()
        WithForm(Sub(f)
                     Using patch As Form = ShowPatch(Spot)
                         f.PickupBackcolorWithMouseToolStripMenuItem.PerformClick()
                         XDoTool("keydown Escape sleep 0.2 keyup Escape")
                         ' The pause lets the form handle Escape before the click arrives.
                         WaitFor(Function() False, 0.3)
                         ClickScreen(35, 35)
                         ' The second pause gives a pick that was not cancelled time to show
                         ' before the start white is checked.
                         WaitFor(Function() False, 1)
                         Assert.Equal({"255", "255", "255"}, {f.txtBgR.Text, f.txtBgG.Text, f.txtBgB.Text})
                         Assert.Equal("RGB(255, 255, 255)", f.lblBgArvo.Text)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Sub ClosingDuringAPickRestoresTheCursor()
        WithForm(Sub(f)
                     f.PickupBackcolorWithMouseToolStripMenuItem.PerformClick()
                     ' While a pick is running, the whole screen shows the crosshair, read through
                     ' XFixes.
                     Assert.Equal("crosshair", ScreenCursor())
                     f.Close()
                 End Sub)
        ' This check runs after WithForm returns, when the form has been closed during the pick,
        ' so the close itself must restore the cursor.
        Assert.NotEqual("crosshair", ScreenCursor())
    End Sub

End Class
