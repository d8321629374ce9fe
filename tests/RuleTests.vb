''' <summary>The rules that the jobs rest on, each with the cases that take another branch.</summary>
Public Class RuleTests

    <Fact>
    Sub BoxTextThatIsNoChannelValueLeavesTheSlider()
        WithForm(Sub(f)
                     ' 77 is set first, so a rejected text can be told apart from a reset to 0.
                     f.txtFgG.Text = "77"
                     ' Each text fails in a different way: not a number, above 255, below 0,
                     ' empty, and not a whole number.
                     For Each text As String In {"abc", "256", "-1", "", "12.5"}
                         f.txtFgG.Text = text
                         Assert.Equal(77, f.tkbFgG.Value)
                         Assert.Equal("RGB(0, 77, 0)", f.lblFgArvo.Text)
                     Next
                     ' The bounds, 255 and 0, must both be accepted.
                     f.txtFgG.Text = "255"
                     Assert.Equal(255, f.tkbFgG.Value)
                     f.txtFgG.Text = "0"
                     Assert.Equal(0, f.tkbFgG.Value)
                 End Sub)
    End Sub

    <Fact>
    Sub CssCarriesWeightAndStyleOnlyForStylesThatHaveThem()
        WithForm(Sub(f)
                     For Each style As String In {"Regular", "Bold", "Italic"}
                         f.cmbFontStyles.SelectedItem = style
                         Dim css As String = JobTests.CopyCss(f)(1)
                         ' The weight line must appear only for Bold and the style line only for
                         ' Italic; Regular gets neither.
                         Assert.Equal(style = "Bold", css.Contains("    font-weight: bold;"))
                         Assert.Equal(style = "Italic", css.Contains("    font-style: italic;"))
                     Next
                 End Sub)
    End Sub

    <Fact>
    Sub UnusableSizeTextKeepsTheFont()
        WithForm(Sub(f)
                     f.cmbkoko.Text = "20"
                     ' Empty, non-numeric and zero sizes must all leave the earlier size of 20 in
                     ' place.
                     For Each text As String In {"", "big", "0"}
                         f.cmbkoko.Text = text
                         Assert.Equal(20.0F, f.txtNaytto.Font.Size)
                     Next
                 End Sub)
    End Sub

End Class
