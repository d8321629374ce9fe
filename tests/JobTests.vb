''' <summary>One test for each job of the program, driven through Form1's own controls and menus.</summary>
Public Class JobTests

    ''' <summary>
    ''' Shared by the start test and the Initial Settings test, so it covers the whole start state:
    ''' the text, both colours, the labels, the sliders and boxes, the preset names and the font.
    ''' </summary>
    Private Shared Sub AssertStartValues(f As Form1)
        Assert.StartsWith("Deep within the silicon valleys", f.txtNaytto.Text)
        Assert.EndsWith("never settled for just one shade of gray again.", f.txtNaytto.Text)
        ' Rgb masks off the alpha byte and compares plain integers, so a named White and
        ' FromArgb(255, 255, 255) count as equal here, which Color equality alone would not allow.
        Assert.Equal(Rgb(255, 255, 255), Rgb(f.txtNaytto.BackColor))
        Assert.Equal(Rgb(0, 0, 0), Rgb(f.txtNaytto.ForeColor))
        Assert.Equal("RGB(255, 255, 255)", f.lblBgArvo.Text)
        Assert.Equal("RGB(0, 0, 0)", f.lblFgArvo.Text)
        ' Both arrays are in the order background R, G, B, then foreground R, G, B.
        Assert.Equal({255, 255, 255, 0, 0, 0}, {f.tkbBgR.Value, f.tkbBgG.Value, f.tkbBgB.Value, f.tkbFgR.Value, f.tkbFgG.Value, f.tkbFgB.Value})
        Assert.Equal({"255", "255", "255", "0", "0", "0"}, {f.txtBgR.Text, f.txtBgG.Text, f.txtBgB.Text, f.txtFgR.Text, f.txtFgG.Text, f.txtFgB.Text})
        Assert.Equal({"White", "Black"}, {f.cmbBackColor.Text, f.cmbForeColor.Text})
        Assert.Equal({"Segoe UI", "11", "Regular"}, {f.cmbFontit.Text, f.cmbkoko.Text, f.cmbFontStyles.Text})
        ' The font is checked on the control as well as in the boxes, since box text alone does
        ' not show that the font was applied.
        Assert.Equal(11.0F, f.txtNaytto.Font.Size)
        Assert.Equal(FontStyle.Regular, f.txtNaytto.Font.Style)
    End Sub

    ''' <summary>Checks that each slider, its box and the preview colour hold the given channels.</summary>
    Private Shared Sub AssertColour(expected As Color, sliders As TrackBar(), boxes As TextBox(), preview As Color, label As Label)
        ' Assert.Equal compares the selected values item by item with the array, so the sliders
        ' must be passed in R, G, B order.
        Assert.Equal({CInt(expected.R), CInt(expected.G), CInt(expected.B)}, sliders.Select(Function(s) s.Value))
        Assert.Equal({expected.R.ToString(), expected.G.ToString(), expected.B.ToString()}, boxes.Select(Function(b) b.Text))
        Assert.Equal(Rgb(expected), Rgb(preview))
        ' For example, Gold is 255, 215, 0 and must read "RGB(255, 215, 0)", in decimal with a
        ' comma and a space.
        Assert.Equal($"RGB({expected.R}, {expected.G}, {expected.B})", label.Text)
    End Sub

    <Fact>
    Sub StartShowsTheStoryInBlackOnWhite()
        WithForm(Sub(f)
                     ' Cast(Of String) throws on any item that is not a String, so the size list
                     ' must hold strings.
                     Assert.Equal(FontFamily.Families.Length, f.cmbFontit.Items.Count)
                     Assert.Contains("72", f.cmbkoko.Items.Cast(Of String)())
                     Assert.Equal([Enum].GetNames(GetType(KnownColor)).Length, f.cmbForeColor.Items.Count)
                     AssertStartValues(f)
                 End Sub)
    End Sub

    ''' <summary>For each channel of one side: a slider drag, then a typed value, then Enter.</summary>
    Private Shared Sub DriveChannels(f As Form1, sliders As TrackBar(), boxes As TextBox(), preview As Func(Of Color), label As Label)
        ' Each channel gets distinct values, 100 + i and 200 + i, so a value that lands in the
        ' wrong channel fails.
        For i As Integer = 0 To 2
            ' Setting Value does not raise Scroll, which comes only from a real drag, so OnScroll
            ' is raised by hand to run the form's scroll handling.
            sliders(i).Value = 100 + i
            Raise(sliders(i), "OnScroll", EventArgs.Empty)
            Assert.Equal((100 + i).ToString(), boxes(i).Text)
            ' The shift picks one channel out of the ARGB integer: 16 bits for red, 8 for green
            ' and 0 for blue. For example, with i = 1 and green 101, (argb >> 8) And &HFF gives
            ' 101; the mask also drops the sign bits that a negative ARGB shifts in.
            Assert.Equal(100 + i, preview().ToArgb() >> (16 - 8 * i) And &HFF)

            ' Setting Text raises TextChanged at once on this thread, so the slider and preview
            ' can be checked with no message pumping.
            boxes(i).Text = (200 + i).ToString()
            Assert.Equal(200 + i, sliders(i).Value)
            Assert.Equal(200 + i, preview().ToArgb() >> (16 - 8 * i) And &HFF)

            ' Focus is confirmed first, so the later NotSame shows that Enter moved focus away,
            ' not that the box never had it.
            boxes(i).Focus()
            Assert.Same(boxes(i), f.ActiveControl)
            Dim enter As New KeyEventArgs(Keys.Enter)
            Raise(boxes(i), "OnKeyDown", enter)
            ' SuppressKeyPress being True shows that the handler took the Enter key for itself.
            Assert.True(enter.SuppressKeyPress)
            Assert.NotSame(boxes(i), f.ActiveControl)
        Next
        ' After the loop each channel holds its typed value 200 + i, which gives 200, 201 and 202.
        Assert.Equal("RGB(200, 201, 202)", label.Text)
    End Sub

    <Fact>
    Sub BackColourFollowsSlidersAndBoxes()
        ' The preview is passed as a function because Color is a structure; a value read once
        ' would not change as the form changes.
        WithForm(Sub(f) DriveChannels(f, {f.tkbBgR, f.tkbBgG, f.tkbBgB}, {f.txtBgR, f.txtBgG, f.txtBgB}, Function() f.txtNaytto.BackColor, f.lblBgArvo))
    End Sub

    <Fact>
    Sub ForeColourFollowsSlidersAndBoxes()
        WithForm(Sub(f) DriveChannels(f, {f.tkbFgR, f.tkbFgG, f.tkbFgB}, {f.txtFgR, f.txtFgG, f.txtFgB}, Function() f.txtNaytto.ForeColor, f.lblFgArvo))
    End Sub

    <Fact>
    Sub PresetColoursSetSlidersBoxesAndPreview()
        WithForm(Sub(f)
                     ' Setting SelectedItem to a listed string raises the selection change, as
                     ' choosing it from the list would.
                     f.cmbBackColor.SelectedItem = "Gold"
                     AssertColour(Color.Gold, {f.tkbBgR, f.tkbBgG, f.tkbBgB}, {f.txtBgR, f.txtBgG, f.txtBgB}, f.txtNaytto.BackColor, f.lblBgArvo)
                     f.cmbForeColor.SelectedItem = "Orchid"
                     AssertColour(Color.Orchid, {f.tkbFgR, f.tkbFgG, f.tkbFgB}, {f.txtFgR, f.txtFgG, f.txtFgB}, f.txtNaytto.ForeColor, f.lblFgArvo)
                 End Sub)
    End Sub

    ''' <summary>Answers the colour dialog with r, g, b typed into its Red, Green and Blue boxes, then OK.</summary>
    Private Shared Sub ChooseInColourDialog(r As Integer, g As Integer, b As Integer)
        ' This only starts the timer. The pick button's PerformClick that follows blocks in the
        ' dialog's modal loop, and the timer ticks there to fill in and confirm the dialog.
        AnswerNextDialog(Sub(dialog)
                             ' The dialog's last three boxes, top to bottom, are Red, Green and Blue.
                             Dim boxes = dialog.Controls.OfType(Of TextBox)().OrderBy(Function(t) t.Left).ThenBy(Function(t) t.Top).Skip(3).ToArray()
                             ' After the sort, boxes 0, 1 and 2 run top to bottom and take r, g
                             ' and b in turn.
                             For i As Integer = 0 To 2
                                 ' The dialog takes a box's new text only after a key press in it.
                                 Raise(boxes(i), "OnKeyPress", New KeyPressEventArgs("0"c))
                                 ' {r, g, b}(i) builds a three-item array on each pass and takes
                                 ' its i-th value.
                                 boxes(i).Text = {r, g, b}(i).ToString()
                             Next
                             ' Clicking OK ends the modal loop, so the form's PerformClick returns
                             ' only after the dialog has closed.
                             ButtonOf(dialog, "OK").PerformClick()
                         End Sub)
    End Sub

    <Fact>
    Sub ColourDialogSetsTheSideAndNamesTheColour()
        WithForm(Sub(f)
                     ' The timer is started before the click each time, because the click does not
                     ' return until its dialog is answered.
                     ChooseInColourDialog(10, 20, 30)
                     f.btnPickBg.PerformClick()
                     AssertColour(Color.FromArgb(10, 20, 30), {f.tkbBgR, f.tkbBgG, f.tkbBgB}, {f.txtBgR, f.txtBgG, f.txtBgB}, f.txtNaytto.BackColor, f.lblBgArvo)
                     ' For 10, 20, 30 the test expects the preset box to show the custom word.
                     Assert.Equal("Custom Color", f.cmbBackColor.Text)

                     ChooseInColourDialog(255, 0, 0)
                     f.btnPickFg.PerformClick()
                     AssertColour(Color.Red, {f.tkbFgR, f.tkbFgG, f.tkbFgB}, {f.txtFgR, f.txtFgG, f.txtFgB}, f.txtNaytto.ForeColor, f.lblFgArvo)
                     ' 255, 0, 0 has the channels of Red, so the preset box is expected to name it
                     ' rather than show the custom word.
                     Assert.Equal("Red", f.cmbForeColor.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub FontFamilySizeAndStyleApplyToPreview()
        WithForm(Sub(f)
                     ' A family that another family's name extends, e.g. "DejaVu Sans" and "DejaVu Sans Mono".
                     Dim families As List(Of String) = f.cmbFontit.Items.Cast(Of String)().ToList()
                     ' First throws if no installed family is extended by another's name, which
                     ' fails the test.
                     Dim family As String = families.First(Function(n) families.Any(Function(o) o.StartsWith(n & " ")))
                     ' The suffix is whatever follows the family name and its space, e.g. "Mono".
                     Dim suffix As String = families.First(Function(o) o.StartsWith(family & " ")).Substring(family.Length + 1)

                     f.cmbFontit.SelectedItem = family
                     Dim styles As List(Of String) = f.cmbFontStyles.Items.Cast(Of String)().ToList()
                     ' Regular must be the first style, and the extending family's suffix must be
                     ' offered as a style beside Bold and Italic.
                     Assert.Equal("Regular", styles(0))
                     Assert.Contains(suffix, styles)
                     Assert.Contains("Bold", styles)
                     Assert.Contains("Italic", styles)
                     Assert.Equal(family, f.txtNaytto.Font.Name)

                     f.cmbkoko.SelectedItem = "24"
                     Assert.Equal(24.0F, f.txtNaytto.Font.Size)
                     ' Setting Text rather than SelectedItem checks that a typed size applies too.
                     f.cmbkoko.Text = "15"
                     Assert.Equal(15.0F, f.txtNaytto.Font.Size)

                     f.cmbFontStyles.SelectedItem = "Italic"
                     Assert.Equal(FontStyle.Italic, f.txtNaytto.Font.Style)
                     f.cmbFontStyles.SelectedItem = suffix
                     ' Choosing the suffix as a style switches the preview to the extending
                     ' family, whose name is the family plus a space plus the suffix.
                     Assert.Equal(family & " " & suffix, f.txtNaytto.Font.Name)
                 End Sub)
    End Sub

    <Fact>
    Sub SelectionGetsForeColourAndFontAlone()
        WithForm(Sub(f)
                     ' With the first four characters selected, the colour and style changes are
                     ' expected to go to the selection only.
                     f.txtNaytto.Select(0, 4)
                     f.txtFgR.Text = "200"
                     f.cmbFontStyles.SelectedItem = "Bold"
                     ' Only red changed, so the selection is 200, 0, 0, with green and blue still
                     ' at their start value of 0.
                     Assert.Equal(Rgb(200, 0, 0), Rgb(f.txtNaytto.SelectionColor))
                     Assert.True(f.txtNaytto.SelectionFont.Bold)

                     ' Characters 10 to 13 lie outside the first selection, so they, and the
                     ' control as a whole, must keep black and the regular weight.
                     f.txtNaytto.Select(10, 4)
                     Assert.Equal(Rgb(0, 0, 0), Rgb(f.txtNaytto.SelectionColor))
                     Assert.False(f.txtNaytto.SelectionFont.Bold)
                     Assert.Equal(Rgb(0, 0, 0), Rgb(f.txtNaytto.ForeColor))
                     Assert.False(f.txtNaytto.Font.Bold)
                 End Sub)
    End Sub

    ''' <summary>The preset box shows the name of the sliders' colour, or the word for a colour without one.</summary>
    Private Shared Sub AssertNameOrCustom(preset As ComboBox, sliders As TrackBar(), custom As String)
        ' A colour shown by the custom word has no name to check against, so any channel values
        ' pass.
        If preset.Text = custom Then Return
        ' Color.FromName gives zero channels for a name it does not know, so a wrong name fails
        ' here unless the sliders are all 0.
        Dim named As Color = Color.FromName(preset.Text)
        Assert.Equal({CInt(named.R), CInt(named.G), CInt(named.B)}, sliders.Select(Function(s) s.Value))
    End Sub

    <Fact>
    Sub RandomizeGivesContrastingColoursAndAFont()
        WithForm(Sub(f)
                     Dim seenLight, seenDark, seenStyle As Boolean
                     ' Up to 200 rounds, stopping early once a light background, a dark background
                     ' and a style other than the first have all been seen; if any is missing
                     ' after that, the final assert fails.
                     For i As Integer = 1 To 200
                         f.RandomizeColorsToolStripMenuItem.PerformClick()
                         Dim back As Color = Color.FromArgb(f.tkbBgR.Value, f.tkbBgG.Value, f.tkbBgB.Value)
                         Dim fore As Integer() = {f.tkbFgR.Value, f.tkbFgG.Value, f.tkbFgB.Value}
                         ' Weighted brightness out of 1000. For example, 200, 200, 200 gives 200
                         ' and counts as light, while 128, 128, 128 gives exactly 128 and counts
                         ' as dark.
                         If (back.R * 299 + back.G * 587 + back.B * 114) / 1000.0 > 128 Then
                             seenLight = True
                             ' Light backgrounds need each foreground channel in 0 to 99, and dark
                             ' ones need 150 to 255.
                             Assert.All(fore, Sub(v) Assert.InRange(v, 0, 99))
                         Else
                             seenDark = True
                             Assert.All(fore, Sub(v) Assert.InRange(v, 150, 255))
                         End If
                         Assert.Equal(Rgb(back), Rgb(f.txtNaytto.BackColor))
                         Assert.Equal(Rgb(fore(0), fore(1), fore(2)), Rgb(f.txtNaytto.ForeColor))
                         Assert.Equal(fore.Select(Function(v) v.ToString()), {f.txtFgR.Text, f.txtFgG.Text, f.txtFgB.Text})
                         ' Here the custom word expected is "Custom", unlike the "Custom Color"
                         ' shown after the colour dialog.
                         AssertNameOrCustom(f.cmbBackColor, {f.tkbBgR, f.tkbBgG, f.tkbBgB}, "Custom")
                         AssertNameOrCustom(f.cmbForeColor, {f.tkbFgR, f.tkbFgG, f.tkbFgB}, "Custom")
                         Assert.Contains(f.cmbFontStyles.Text, f.cmbFontStyles.Items.Cast(Of String)())
                         ' Any style name that contains "Bold" must give a bold preview font, and
                         ' no other name may.
                         Assert.Equal(f.cmbFontStyles.Text.Contains("Bold"), f.txtNaytto.Font.Bold)
                         ' SelectedIndex > 0 means a style other than the first, Regular, was
                         ' drawn.
                         seenStyle = seenStyle OrElse f.cmbFontStyles.SelectedIndex > 0
                         If seenLight AndAlso seenDark AndAlso seenStyle Then Exit For
                     Next
                     Assert.True(seenLight AndAlso seenDark AndAlso seenStyle)
                 End Sub)
    End Sub

    <Fact>
    Sub RandomizeByNamePicksNamedColours()
        WithForm(Sub(f)
                     f.RandomizeColorsByNameToolStripMenuItem.PerformClick()
                     ' SelectedItem.ToString throws if nothing is selected, so a by-name pick must
                     ' leave an item selected in each preset box.
                     Dim back As Color = Color.FromName(f.cmbBackColor.SelectedItem.ToString())
                     Dim fore As Color = Color.FromName(f.cmbForeColor.SelectedItem.ToString())
                     AssertColour(back, {f.tkbBgR, f.tkbBgG, f.tkbBgB}, {f.txtBgR, f.txtBgG, f.txtBgB}, f.txtNaytto.BackColor, f.lblBgArvo)
                     AssertColour(fore, {f.tkbFgR, f.tkbFgG, f.tkbFgB}, {f.txtFgR, f.txtFgG, f.txtFgB}, f.txtNaytto.ForeColor, f.lblFgArvo)
                     Assert.Contains(f.cmbFontit.Text, f.cmbFontit.Items.Cast(Of String)())
                     Assert.Contains(f.cmbFontStyles.Text, f.cmbFontStyles.Items.Cast(Of String)())
                 End Sub)
    End Sub

    ''' <summary>Clicks Copy CSS, closes the message box and returns its title with the clipboard's text.</summary>
    Friend Shared Function CopyCss(f As Form1) As String()
        ' The title is written in the timer's tick and read after PerformClick returns; both run
        ' on the same UI thread.
        Dim title As String = Nothing
        AnswerNextDialog(Sub(box)
                             title = box.Text
                             ' Closing the message box ends its modal loop, which lets
                             ' PerformClick return.
                             box.Close()
                         End Sub)
        f.CopyCSSToClipboardToolStripMenuItem.PerformClick()
        ' Clipboard access needs an STA thread, which WithForm provides.
        Return {title, Clipboard.GetText()}
    End Function

    <Fact>
    Sub CopyCssPutsThePreviewRuleOnTheClipboard()
        WithForm(Sub(f)
                     f.cmbBackColor.SelectedItem = "Orange"
                     Dim copied As String() = CopyCss(f)
                     Assert.Equal("Color Design Tool", copied(0))
                     ' The last empty item makes the text end with a newline after the brace.
                     ' #FFA500 and rgb(255, 165, 0) are the same Orange, and the text colour is
                     ' still the start black.
                     Assert.Equal(String.Join(Environment.NewLine,
                         "/* Generated by Color Design Tool */",
                         ".preview-box {",
                         "    background-color: #FFA500; /* rgb(255, 165, 0) */",
                         "    color: #000000; /* rgb(0, 0, 0) */",
                         "    font-family: 'Segoe UI';",
                         "    font-size: 11pt;",
                         "}", ""), copied(1))
                 End Sub)
    End Sub

    <Fact>
    Sub InitialSettingsPutsEverythingBack()
        WithForm(Sub(f)
                     f.cmbBackColor.SelectedItem = "Red"
                     f.cmbForeColor.SelectedItem = "Yellow"
                     ' Every control is moved off its start value first, so the reset has
                     ' something to restore.
                     f.cmbFontit.SelectedIndex = f.cmbFontit.Items.Count - 1
                     f.cmbkoko.SelectedItem = "24"
                     f.cmbFontStyles.SelectedItem = "Bold"
                     f.ToolStripButton1.PerformClick()
                     AssertStartValues(f)
                 End Sub)
    End Sub

    <Fact>
    Sub CloseEndsTheProgram()
        WithForm(Sub(f)
                     f.CloseToolStripMenuItem.PerformClick()
                     ' Closing may dispose the form or only hide it, so either one passes, and
                     ' WaitFor pumps messages while the close finishes.
                     Assert.True(WaitFor(Function() f.IsDisposed OrElse Not f.Visible))
                 End Sub)
    End Sub

End Class
