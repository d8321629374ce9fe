' Builds a text preview whose background color, text color, font family, size and style the user
' sets through trackbars, RGB text boxes, named-color combos, a color dialog, random generation,
' or by clicking any pixel on screen. The trackbars hold the current colors: PaivitaVarit reads
' only them, and each text box's TextChanged handler pushes valid input into its trackbar and
' repaints. The isUpdating flag stops PaivitaKaikki while several controls change together, and
' one PaivitaKaikki call then applies colors and font. Screen picking installs global low-level
' mouse and keyboard hooks and swaps the arrow cursor for a crosshair. A left click samples a
' pixel and Escape cancels, and StopPicking undoes both, including on closing. KopioiCSS turns the
' current state into a CSS rule on the clipboard.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text

Public Class Form1

    ''' <summary>
    ''' Handle of the installed low-level mouse hook. Zero means no hook, which StartPicking checks
    ''' to avoid installing twice and StopPicking restores after unhooking.
    ''' </summary>
    Dim _mouseHookID As IntPtr = IntPtr.Zero
    Dim _keyboardHookID As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' The delegates handed to SetWindowsHookEx are kept in fields so they stay reachable while
    ''' native code holds the callback pointer; a delegate held only locally could be garbage
    ''' collected while the hook is still live.
    ''' </summary>
    Dim _mouseProc As HookProc
    Dim _keyboardProc As HookProc

    ' P/Invokes for Hooks
    Private Delegate Function HookProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    Private Delegate Function LowLevelMouseProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    Private Declare Auto Function SetWindowsHookEx Lib "user32.dll" (idHook As Integer, lpfn As HookProc, hMod As IntPtr, dwThreadId As UInteger) As IntPtr
    Private Declare Auto Function UnhookWindowsHookEx Lib "user32.dll" (hhk As IntPtr) As Boolean
    Private Declare Auto Function CallNextHookEx Lib "user32.dll" (hhk As IntPtr, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' Supplies the module handle passed as hMod when the hooks are installed.
    ''' </summary>
    Private Declare Auto Function GetModuleHandle Lib "kernel32.dll" (lpModuleName As String) As IntPtr

    ' Cursor APIs
    <DllImport("user32.dll")>
    Private Shared Function LoadCursor(hInstance As IntPtr, lpCursorName As Integer) As IntPtr
    End Function
    <DllImport("user32.dll")>
    Private Shared Function SetSystemCursor(hcur As IntPtr, id As UInteger) As Boolean
    End Function
    <DllImport("user32.dll")>
    Private Shared Function CopyIcon(pcur As IntPtr) As IntPtr
    End Function
    <DllImport("user32.dll")>
    Private Shared Function SystemParametersInfo(uiAction As UInteger, uiParam As UInteger, pvParam As IntPtr, fWinIni As UInteger) As Boolean
    End Function

    ''' <summary>
    ''' Hook type ids and message or key codes compared against the hook callbacks' nCode, wParam
    ''' and vkCode values.
    ''' </summary>
    Private Const WH_MOUSE_LL As Integer = 14
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const VK_ESCAPE As Integer = &H1B

    ''' <summary>
    ''' Which color a pending screen pick will write to; None when no pick is in progress.
    ''' </summary>
    Private Enum TargetColorType
        None
        BackColor
        ForeColor
    End Enum
    ''' <summary>
    ''' Set by StartPicking, read by MouseHookCallback at click time, and reset to None by
    ''' StopPicking.
    ''' </summary>
    Dim _activeTarget As TargetColorType = TargetColorType.None

    ''' <summary>
    ''' Screen coordinates of the mouse event, the first member of MSLLHOOKSTRUCT.
    ''' </summary>
    Private Structure POINT
        Public x As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Field order and sizes must mirror the native low-level mouse hook structure, because
    ''' Marshal.PtrToStructure copies lParam's memory into it field by field; dwExtraInfo is
    ''' pointer-sized to match.
    ''' </summary>
    Private Structure MSLLHOOKSTRUCT
        Public pt As POINT
        Public mouseData As UInteger
        Public flags As UInteger
        Public time As UInteger
        Public dwExtraInfo As UIntPtr
    End Structure

    ''' <summary>
    ''' Sample text placed in the preview by AsetaOletukset.
    ''' </summary>
    Dim tarina As String = "Deep within the silicon valleys, a digital fox roamed through forests of binary trees. Every leaf was a pixel, and every breeze carried the whisper of a thousand algorithms." & Environment.NewLine & Environment.NewLine &
                   "'Why must everything be so black and white?' the fox wondered, looking at the monochromatic world. With a single leap, he touched the horizon, and suddenly—color! Neon greens, deep purples, and vibrant oranges flooded the landscape." & Environment.NewLine & Environment.NewLine &
                   "The fox realized that in a world of code, he was the artist. And from that day on, he never settled for just one shade of gray again."

    Dim _hookID As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Checked only by PaivitaKaikki and PaivitaKaikkiold. The per-channel Scroll and TextChanged
    ''' handlers call PaivitaVarit directly, so colors still repaint while the flag is set.
    ''' </summary>
    Dim isUpdating As Boolean = False


    ''' <summary>
    ''' Creates the hook delegates before any pick can start, fills the font, size and color combos,
    ''' then applies defaults through AsetaOletukset. Those defaults override the "Arial", "White"
    ''' and "Black" choices made here.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True

        ' Initialize Delegates
        _mouseProc = New HookProc(AddressOf MouseHookCallback)
        _keyboardProc = New HookProc(AddressOf KeyboardHookCallback)

        TopMost = True

        ' Lisätään järjestelmän fontit ja koot comboboxeihin
        For Each fontti As FontFamily In FontFamily.Families
            cmbFontit.Items.Add(fontti.Name)
        Next
        cmbFontit.Text = "Arial"

        ' Lisätään Font kokoja
        Dim koot As String() = {"8", "10", "12", "14", "16", "18", "24", "36", "48", "72"}
        cmbkoko.Items.AddRange(koot)
        cmbkoko.Text = "12"

        ' Lisätään värit comboboxeihin
        Dim varit As String() = System.Enum.GetNames(GetType(KnownColor))
        For Each vari As String In varit
            cmbBackColor.Items.Add(vari)
            cmbForeColor.Items.Add(vari)
        Next

        cmbBackColor.SelectedItem = "White"
        cmbForeColor.SelectedItem = "Black"

        AsetaOletukset()

        ' PaivitaVarit and PaivitaFontti change only the selected text when SelectionLength is
        ' above zero. Clearing the selection and focus makes later changes apply to the whole
        ' preview.
        txtNaytto.SelectionLength = 0
        Me.ActiveControl = Nothing

    End Sub

    ' Asettaa alkutilanne
    Private Sub AsetaOletukset()
        ' Raised so PaivitaKaikki stays idle while the defaults are written. Setting each text box
        ' still fires its TextChanged handler, which moves the trackbar and repaints directly.
        isUpdating = True

        tkbBgR.Value = 255
        txtBgR.Text = "255"
        tkbBgG.Value = 255
        txtBgG.Text = "255"
        tkbBgB.Value = 255
        txtBgB.Text = "255"
        cmbBackColor.Text = "White"
        tkbFgR.Value = 0
        txtFgR.Text = "0"
        tkbFgG.Value = 0
        txtFgG.Text = "0"
        tkbFgB.Value = 0
        txtFgB.Text = "0"
        cmbForeColor.Text = "Black"

        cmbFontit.Text = "Segoe UI"
        cmbkoko.Text = "11"
        txtNaytto.Text = tarina


        ' Määritetään tyylit kun font on vaihdettu
        ' Koska AsetaOletukset laittaa 'Segoe UI', tässä määritetään sen tyylit ja valitaan Regular
        PaivitaFonttiTyylit(cmbFontit.Text)

        ' FindString returns -1 when no item starts with "Regular"; the first item is then used.
        ' Because PaivitaFonttiTyylit always adds "Regular" first, idx is normally 0.
        Dim idx As Integer = cmbFontStyles.FindString("Regular")
        If idx <> -1 Then cmbFontStyles.SelectedIndex = idx Else If cmbFontStyles.Items.Count > 0 Then cmbFontStyles.SelectedIndex = 0

        ' The flag is cleared before the two refresh calls, because PaivitaKaikki would otherwise
        ' exit at once.
        isUpdating = False
        PaivitaFontti()
        PaivitaKaikki()
    End Sub

    ''' <summary>
    ''' Applies colors first and then the font, both read from the controls; any exception is
    ''' swallowed so a bad intermediate value leaves the preview as it was.
    ''' </summary>
    Private Sub PaivitaKaikki()
        If isUpdating Then Exit Sub
        Try
            PaivitaVarit()
            PaivitaFontti()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Older refresh that always recolors the whole preview, ignoring any selection, and then
    ''' clears selection and focus.
    ''' </summary>
    Private Sub PaivitaKaikkiold()
        If isUpdating Then Exit Sub

        Try
            Dim bgVari As Color = Color.FromArgb(tkbBgR.Value, tkbBgG.Value, tkbBgB.Value)
            Dim fgVari As Color = Color.FromArgb(tkbFgR.Value, tkbFgG.Value, tkbFgB.Value)
            txtNaytto.BackColor = bgVari
            txtNaytto.ForeColor = fgVari
            PaivitaFontti()

            txtNaytto.SelectionLength = 0
            Me.ActiveControl = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Derives style names from installed families whose names begin with the chosen family. For
    ''' example, base "Arial" and family "Arial Black" give "Black", and "Segoe UI" with "Segoe UI
    ''' Semibold" gives "Semibold". Families with "Emoji" or "Historic" are skipped. "Regular" is
    ''' always the first item, and "Bold" and "Italic" are appended if no variant produced them.
    ''' </summary>
    Private Sub PaivitaFonttiTyylit(fonttiNimi As String)
        cmbFontStyles.Items.Clear()
        cmbFontStyles.Items.Add("Regular")

        Dim installedFonts As New InstalledFontCollection()

        For Each f As FontFamily In installedFonts.Families
            If f.Name.StartsWith(fonttiNimi) AndAlso f.Name <> fonttiNimi Then
                Dim variantinNimi As String = f.Name
                If variantinNimi.Contains("Emoji") Or variantinNimi.Contains("Historic") Then Continue For
                ' Replace removes every occurrence of the base name, and Trim drops the separating
                ' space. An exact match is already excluded, so an empty result can only come from
                ' trimming.
                Dim tyyliNimi As String = variantinNimi.Replace(fonttiNimi, "").Trim
                If Not String.IsNullOrEmpty(tyyliNimi) Then
                    cmbFontStyles.Items.Add(tyyliNimi)
                End If
            End If
        Next
        ' InstalledFontCollection holds native resources, so it is released as soon as the scan
        ' ends.
        installedFonts.Dispose()

        If Not cmbFontStyles.Items.Contains("Bold") Then cmbFontStyles.Items.Add("Bold")
        If Not cmbFontStyles.Items.Contains("Italic") Then cmbFontStyles.Items.Add("Italic")

        ' Selecting index 0 ("Regular") fires cmbFontStyles_SelectedIndexChanged, which applies
        ' the font again.
        cmbFontStyles.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Needs a family name and a selected style. Regular, Bold and Italic keep the base family and
    ''' become FontStyle flags. Any other style is appended to the family name and also gets flags
    ''' for each word it contains. For example, "Arial" with "Bold Italic" gives family "Arial Bold
    ''' Italic" with Bold Or Italic.
    ''' </summary>
    Private Sub PaivitaFontti()
        If String.IsNullOrEmpty(cmbFontit.Text) Then Exit Sub
        If cmbFontStyles.SelectedItem Is Nothing Then Exit Sub

        Try
            Dim perusNimi As String = cmbFontit.Text
            ' Implicit String-to-Single conversion throws on non-numeric text such as "" or "abc".
            ' The Catch then leaves the current font unchanged.
            Dim koko As Single = cmbkoko.Text
            Dim tyyli As String = cmbFontStyles.SelectedItem.ToString()

            ' Muodostetaan nimi: "Arial" + "Bold" -> "Arial Bold"
            Dim kohdeNimi As String = perusNimi
            Dim fTyyli As FontStyle = FontStyle.Regular

            If tyyli <> "Regular" AndAlso tyyli <> "Bold" AndAlso tyyli <> "Italic" Then
                ' Esim. Arial Black -> Arial + " " + Black
                kohdeNimi = perusNimi & " " & tyyli
            End If

            ' Tarkistetaan onko se perinnäinen leikattu tyyli
            If tyyli.Contains("Bold") Then fTyyli = fTyyli Or FontStyle.Bold
            If tyyli.Contains("Italic") Then fTyyli = fTyyli Or FontStyle.Italic

            Dim uusiFontti As New Font(kohdeNimi, koko, fTyyli)

            ' With text selected, only the selection gets the new font; otherwise the whole
            ' control's font is replaced.
            If txtNaytto.SelectionLength > 0 Then
                txtNaytto.SelectionFont = uusiFontti
            Else
                txtNaytto.Font = uusiFontti
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Older font builder that always replaces the whole control's font, whatever is selected.
    ''' </summary>
    Private Sub PaivitaFonttiold()
        If String.IsNullOrEmpty(cmbFontit.Text) Then Exit Sub
        If cmbFontStyles.SelectedItem Is Nothing Then Exit Sub

        Try
            Dim perusNimi As String = cmbFontit.Text
            Dim koko As Single = cmbkoko.Text
            Dim tyyli As String = cmbFontStyles.SelectedItem.ToString()

            ' Muodostetaan nimi: "Arial" + "Bold" -> "Arial Bold"
            Dim kohdeNimi As String = perusNimi
            Dim fTyyli As FontStyle = FontStyle.Regular

            If tyyli <> "Regular" AndAlso tyyli <> "Bold" AndAlso tyyli <> "Italic" Then
                ' Esim. Arial Black -> Arial + " " + Black
                kohdeNimi = perusNimi & " " & tyyli
            End If

            ' Tarkistetaan onko se perinnäinen leikattu tyyli
            If tyyli.Contains("Bold") Then fTyyli = fTyyli Or FontStyle.Bold
            If tyyli.Contains("Italic") Then fTyyli = fTyyli Or FontStyle.Italic

            Dim uusiFontti As New Font(kohdeNimi, koko, fTyyli)
            txtNaytto.Font = uusiFontti
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds both colors from the six trackbars. With a selection, only the selected text's color
    ''' changes and the background stays; otherwise both apply to the whole preview. The labels
    ''' always show both values, for example "RGB(255, 255, 255)".
    ''' </summary>
    Private Sub PaivitaVarit()

        ' Otetaan arvot sliderien nykytilasta
        Dim bgR As Integer = tkbBgR.Value
        Dim bgG As Integer = tkbBgG.Value
        Dim bgB As Integer = tkbBgB.Value
        Dim fgR As Integer = tkbFgR.Value
        Dim fgG As Integer = tkbFgG.Value
        Dim fgB As Integer = tkbFgB.Value

        ' Luodaan värikoodiolioita
        Dim bgV As Color = Color.FromArgb(bgR, bgG, bgB)
        Dim fgV As Color = Color.FromArgb(fgR, fgG, fgB)

        If txtNaytto.SelectionLength > 0 Then
            ' Jos tekstin osa aktiivinen, vaihdetaan vain ko.osan tekstin värin
            txtNaytto.SelectionColor = fgV
        Else
            ' Muuten näytetään koko sommitelma
            txtNaytto.BackColor = bgV
            txtNaytto.ForeColor = fgV
        End If

        ' Päivittä arvot alustasta värisommitelman kokonaisarvoksi
        lblBgArvo.Text = $"RGB({bgR}, {bgG}, {bgB})"
        lblFgArvo.Text = $"RGB({fgR}, {fgG}, {fgB})"

    End Sub

    ''' <summary>
    ''' Older color update that always recolors the whole preview, regardless of selection.
    ''' </summary>
    Private Sub PaivitaVaritold()

        ' Otetaan arvot sliderien nykytilasta
        Dim bgR As Integer = tkbBgR.Value
        Dim bgG As Integer = tkbBgG.Value
        Dim bgB As Integer = tkbBgB.Value
        Dim fgR As Integer = tkbFgR.Value
        Dim fgG As Integer = tkbFgG.Value
        Dim fgB As Integer = tkbFgB.Value

        ' Asetetaan värit alustaan (e.g., forms or labels)
        txtNaytto.BackColor = Color.FromArgb(bgR, bgG, bgB)
        txtNaytto.ForeColor = Color.FromArgb(fgR, fgG, fgB)

        ' Päivittä arvot alustasta värisommitelman kokonaisarvoksi
        lblBgArvo.Text = $"RGB({bgR}, {bgG}, {bgB})"
        lblFgArvo.Text = $"RGB({fgR}, {fgG}, {fgB})"

    End Sub

    ''' <summary>
    ''' Mirrors the slider into its text box. That fires txtBgR_TextChanged, which sets the same
    ''' trackbar value and repaints again, so one scroll step repaints twice.
    ''' </summary>
    Private Sub tkbBgR_Scroll(sender As Object, e As EventArgs) Handles tkbBgR.Scroll
        txtBgR.Text = tkbBgR.Value.ToString()
        PaivitaVarit()
    End Sub

    ''' <summary>
    ''' Enter moves focus forward in tab order, wrapping at the end. SuppressKeyPress keeps the key
    ''' from reaching the text box.
    ''' </summary>
    Private Sub txtBgR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBgR.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub


    ''' <summary>
    ''' Only text that parses as an integer from 0 to 255 reaches the trackbar. Input such as "",
    ''' "-", "300" or "12a" is ignored, so partial typing never throws and leaves the last valid
    ''' color.
    ''' </summary>
    Private Sub txtBgR_TextChanged(sender As Object, e As EventArgs) Handles txtBgR.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtBgR.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbBgR.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Green background channel, paired with txtBgG the same way as red.
    ''' </summary>
    Private Sub tkbBgG_Scroll(sender As Object, e As EventArgs) Handles tkbBgG.Scroll
        txtBgG.Text = tkbBgG.Value.ToString()
        PaivitaVarit()
    End Sub

    Private Sub txtBgG_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBgG.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub


    Private Sub txtBgG_TextChanged(sender As Object, e As EventArgs) Handles txtBgG.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtBgG.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbBgG.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blue background channel; the last background pair.
    ''' </summary>
    Private Sub tkbBgB_Scroll(sender As Object, e As EventArgs) Handles tkbBgB.Scroll
        txtBgB.Text = tkbBgB.Value.ToString()
        PaivitaVarit()
    End Sub

    Private Sub txtBgB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBgB.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtBgB_TextChanged(sender As Object, e As EventArgs) Handles txtBgB.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtBgB.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbBgB.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The foreground channels use the same scroll and text-box pairing. Their values become the
    ''' text color of the whole preview, or of the selection only.
    ''' </summary>
    Private Sub tkbFgR_Scroll(sender As Object, e As EventArgs) Handles tkbFgR.Scroll
        txtFgR.Text = tkbFgR.Value.ToString()
        PaivitaVarit()
    End Sub

    Private Sub txtFgR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFgR.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtFgR_TextChanged(sender As Object, e As EventArgs) Handles txtFgR.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtFgR.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbFgR.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub

    Private Sub tkbFgG_Scroll(sender As Object, e As EventArgs) Handles tkbFgG.Scroll
        txtFgG.Text = tkbFgG.Value.ToString()
        PaivitaVarit()
    End Sub

    Private Sub txtFgG_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFgG.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtFgG_TextChanged(sender As Object, e As EventArgs) Handles txtFgG.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtFgG.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbFgG.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub

    Private Sub tkbFgB_Scroll(sender As Object, e As EventArgs) Handles tkbFgB.Scroll
        txtFgB.Text = tkbFgB.Value.ToString()
        PaivitaVarit()
    End Sub

    Private Sub txtFgB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFgB.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Last foreground channel; ApplyColor's foreground branch writes here and to the other two
    ''' foreground text boxes.
    ''' </summary>
    Private Sub txtFgB_TextChanged(sender As Object, e As EventArgs) Handles txtFgB.TextChanged
        Dim arvo As Integer
        If Integer.TryParse(txtFgB.Text, arvo) Then
            If arvo >= 0 AndAlso arvo <= 255 Then
                tkbFgB.Value = arvo
                PaivitaVarit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Styles are rebuilt before the font is applied, because PaivitaFontti reads the selected
    ''' style; the rebuild resets the choice to "Regular".
    ''' </summary>
    Private Sub cmbFontit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontit.SelectedIndexChanged
        PaivitaFonttiTyylit(cmbFontit.Text)
        PaivitaFontti()
    End Sub

    Private Sub cmbkoko_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbkoko.SelectedIndexChanged
        PaivitaFontti()
    End Sub


    ''' <summary>
    ''' Fires on every keystroke, so partial sizes like "1" while typing "14" are applied briefly,
    ''' and non-numeric text is swallowed inside PaivitaFontti.
    ''' </summary>
    Private Sub cmbkoko_TextChanged(sender As Object, e As EventArgs) Handles cmbkoko.TextChanged
        PaivitaFontti()
    End Sub

    Private Sub chkBold_CheckedChanged(sender As Object, e As EventArgs)
        PaivitaFontti()
    End Sub

    Private Sub chkItalic_CheckedChanged(sender As Object, e As EventArgs)
        PaivitaFontti()
    End Sub

    Private Sub btnPickBg_Click(sender As Object, e As EventArgs) Handles btnPickBg.Click
        ' Using disposes the dialog whether or not OK is pressed. On Cancel nothing changes.
        Using cd As New ColorDialog()
            If cd.ShowDialog() = DialogResult.OK Then
                isUpdating = True

                ' Päivitetään sliderit ja textboxit (set to desired values)
                tkbBgR.Value = cd.Color.R
                tkbBgG.Value = cd.Color.G
                tkbBgB.Value = cd.Color.B
                txtBgR.Text = cd.Color.R.ToString()
                txtBgG.Text = cd.Color.G.ToString()
                txtBgB.Text = cd.Color.B.ToString()

                ' Päivitetään combobox
                Dim nimi As String = EtsiVarinNimi(cd.Color.R, cd.Color.G, cd.Color.B)
                If Not String.IsNullOrEmpty(nimi) Then
                    cmbBackColor.Text = nimi
                Else
                    cmbBackColor.SelectedIndex = -1
                    cmbBackColor.Text = "Custom Color"
                End If

                isUpdating = False
                PaivitaKaikki()
            End If
        End Using
    End Sub

    Private Sub btnPickFg_Click(sender As Object, e As EventArgs) Handles btnPickFg.Click
        Using cd As New ColorDialog()
            ' Seeds the dialog with the current foreground so it opens on the color in use.
            cd.Color = Color.FromArgb(tkbFgR.Value, tkbFgG.Value, tkbFgB.Value)
            If cd.ShowDialog() = DialogResult.OK Then
                isUpdating = True

                ' Päivitetään sliderit ja textboxit (set to desired values)
                tkbFgR.Value = cd.Color.R
                txtFgR.Text = cd.Color.R.ToString()
                tkbFgG.Value = cd.Color.G
                txtFgG.Text = cd.Color.G.ToString()
                tkbFgB.Value = cd.Color.B
                txtFgB.Text = cd.Color.B.ToString()

                ' Päivitetään combobox
                Dim nimi As String = EtsiVarinNimi(cd.Color.R, cd.Color.G, cd.Color.B)
                If Not String.IsNullOrEmpty(nimi) Then
                    cmbForeColor.Text = nimi
                Else
                    cmbForeColor.SelectedIndex = -1
                    cmbForeColor.Text = "Custom Color"
                End If

                isUpdating = False
                PaivitaKaikki()
            End If
        End Using
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        AsetaOletukset()
    End Sub

    ''' <summary>
    ''' Puts back the sample text only; colors, font and style stay as they are.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim tarina2 As String = "Deep within the silicon valleys, a digital fox roamed through forests of binary trees. Every leaf was a pixel, and every breeze carried the whisper of a thousand algorithms." & Environment.NewLine & Environment.NewLine &
                    "'Why must everything be so black and white?' the fox wondered, looking at the monochromatic world. With a single leap, he touched the horizon, and suddenly—color! Neon greens, deep purples, and vibrant oranges flooded the landscape." & Environment.NewLine & Environment.NewLine &
                    "The fox realized that in a world of code, he was the artist. And from that day on, he never settled for just one shade of gray again."

        txtNaytto.Text = tarina2

    End Sub

    ''' <summary>
    ''' Turns the chosen name into RGB and writes it to the trackbars and text boxes under
    ''' isUpdating, then refreshes once. System color names such as "Control" resolve to the current
    ''' theme's values.
    ''' </summary>
    Private Sub cmbBackColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBackColor.SelectedIndexChanged
        If cmbBackColor.SelectedItem IsNot Nothing Then
            Dim colorName As String = cmbBackColor.SelectedItem.ToString()
            Dim c As Color = Color.FromName(colorName)

            isUpdating = True
            tkbBgR.Value = c.R
            tkbBgG.Value = c.G
            tkbBgB.Value = c.B
            txtBgR.Text = c.R.ToString()
            txtBgG.Text = c.G.ToString()
            txtBgB.Text = c.B.ToString()
            isUpdating = False

            PaivitaKaikki()
        End If
    End Sub

    Private Sub cmbForeColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbForeColor.SelectedIndexChanged
        If cmbForeColor.SelectedItem IsNot Nothing Then
            Dim colorName As String = cmbForeColor.SelectedItem.ToString()
            Dim c As Color = Color.FromName(colorName)

            isUpdating = True
            tkbFgR.Value = c.R
            tkbFgG.Value = c.G
            tkbFgB.Value = c.B
            txtFgR.Text = c.R.ToString()
            txtFgG.Text = c.G.ToString()
            txtFgB.Text = c.B.ToString()
            isUpdating = False

            PaivitaKaikki()
        End If
    End Sub

    Private Sub cmbFontStyles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontStyles.SelectedIndexChanged
        PaivitaFontti()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ' Lisätään valikkoon toiminto, joka arpoo värit ja fontit ennalta ladatuista colleksioniista
    ' Arvotaan pohjaväri ja lasketaan kontrastin mukaisesti tekstin väri
    Private Sub ArvoVariJaFontti()
        Dim arpoja As New Random()
        isUpdating = True

        ' --- Background RGB ---
        tkbBgR.Value = arpoja.Next(0, 256)
        tkbBgG.Value = arpoja.Next(0, 256)
        tkbBgB.Value = arpoja.Next(0, 256)
        txtBgR.Text = tkbBgR.Value.ToString()
        txtBgG.Text = tkbBgG.Value.ToString()
        txtBgB.Text = tkbBgB.Value.ToString()

        Dim luminance As Double = (tkbBgR.Value * 299 + tkbBgG.Value * 587 + tkbBgB.Value * 114) / 1000.0
        If luminance > 128 Then
            ' Vaalea tausta -> tumma teksti
            tkbFgR.Value = arpoja.Next(0, 100)
            tkbFgG.Value = arpoja.Next(0, 100)
            tkbFgB.Value = arpoja.Next(0, 100)
        Else
            ' Tumma tausta -> vaalea teksti
            tkbFgR.Value = arpoja.Next(150, 256)
            tkbFgG.Value = arpoja.Next(150, 256)
            tkbFgB.Value = arpoja.Next(150, 256)
        End If

        txtFgR.Text = tkbFgR.Value.ToString()
        txtFgG.Text = tkbFgG.Value.ToString()
        txtFgB.Text = tkbFgB.Value.ToString()

        ' --- Fontit ---
        If cmbFontit.Items.Count > 0 Then
            ' Setting SelectedIndex fires cmbFontit_SelectedIndexChanged. The style list is
            ' rebuilt there, and again on the next line before a random style is picked.
            cmbFontit.SelectedIndex = arpoja.Next(0, cmbFontit.Items.Count)
            PaivitaFonttiTyylit(cmbFontit.Text)

            ' Arvotaan myös tyyli
            If cmbFontStyles.Items.Count > 0 Then
                cmbFontStyles.SelectedIndex = arpoja.Next(0, cmbFontStyles.Items.Count)
            End If
        End If

        ' --- Color name ---
        Dim bgName As String = EtsiVarinNimi(tkbBgR.Value, tkbBgG.Value, tkbBgB.Value)
        If bgName <> "" Then
            cmbBackColor.Text = bgName
        Else
            cmbBackColor.SelectedIndex = -1
            cmbBackColor.Text = "Custom"
        End If

        Dim fgName As String = EtsiVarinNimi(tkbFgR.Value, tkbFgG.Value, tkbFgB.Value)
        If fgName <> "" Then
            cmbForeColor.Text = fgName
        Else
            cmbForeColor.SelectedIndex = -1
            cmbForeColor.Text = "Custom"
        End If
        ' Cleared before the final refresh, which otherwise would exit at once.
        isUpdating = False

        PaivitaKaikki()

    End Sub

    ''' <summary>
    ''' Scans KnownColor in enum order, skipping system colors, and returns the first name whose RGB
    ''' matches exactly. Alpha is not compared, so when several names share an RGB value the first
    ''' one in enum order wins. An empty string means no named color matches.
    ''' </summary>
    Private Function EtsiVarinNimi(r As Integer, g As Integer, b As Integer) As String
        For Each kc As KnownColor In System.Enum.GetValues(GetType(KnownColor))
            Dim c As Color = Color.FromKnownColor(kc)
            If Not c.IsSystemColor AndAlso c.R = r AndAlso c.G = g AndAlso c.B = b Then
                Return c.Name
            End If
        Next
        Return ""
    End Function

    ' Lisätään valikkoon toiminto, joka arpoo värit ja fontit ennalta ladatuista colleksioniista
    ' Arvotaan taustan ja tekstin värin nimet(KnownColors)
    Private Sub ArvoVaritNimilla()
        Dim arpoja As New Random()
        isUpdating = True

        ' --- Taustan variin arvonta nimen perusteella(KnownColors) ---
        If cmbBackColor.Items.Count > 0 Then
            cmbBackColor.SelectedIndex = arpoja.Next(0, cmbBackColor.Items.Count)
        End If

        ' --- Tekstin värin arvonta nimen perusteella(KnownColors) ---
        If cmbForeColor.Items.Count > 0 Then
            cmbForeColor.SelectedIndex = arpoja.Next(0, cmbForeColor.Items.Count)
        End If

        ' --- Fontit ---
        If cmbFontit.Items.Count > 0 Then
            cmbFontit.SelectedIndex = arpoja.Next(0, cmbFontit.Items.Count)
            PaivitaFonttiTyylit(cmbFontit.Text)

            ' Arvotaan myös tyyli
            If cmbFontStyles.Items.Count > 0 Then
                cmbFontStyles.SelectedIndex = arpoja.Next(0, cmbFontStyles.Items.Count)
            End If
        End If

        isUpdating = False
        PaivitaKaikki()
    End Sub


    Private Sub RandomizeColorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RandomizeColorsToolStripMenuItem.Click
        ArvoVariJaFontti()
    End Sub

    Private Sub RandomizeColorsByNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RandomizeColorsByNameToolStripMenuItem.Click
        ArvoVaritNimilla()
    End Sub

    ''' <summary>
    ''' Two uppercase hex digits per channel, alpha dropped; for example (255, 128, 0) becomes
    ''' "#FF8000".
    ''' </summary>
    Private Function ColorToHex(c As Color) As String
        Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function

    ''' <summary>
    ''' Builds a CSS rule from the trackbars and the font combos. The size is emitted in pt, and
    ''' bold or italic lines are added only when the style text contains those words. Clipboard
    ''' errors are caught and reported in a message box instead of propagating.
    ''' </summary>
    Private Sub KopioiCSS()
        Try
            Dim r As Integer = tkbBgR.Value
            Dim g As Integer = tkbBgG.Value
            Dim b As Integer = tkbBgB.Value
            Dim fr As Integer = tkbFgR.Value
            Dim fg As Integer = tkbFgG.Value
            Dim fb As Integer = tkbFgB.Value

            Dim hexBg As String = ColorToHex(Color.FromArgb(r, g, b))
            Dim hexFg As String = ColorToHex(Color.FromArgb(fr, fg, fb))

            ' Hyödynnetään StringBuilderia, tehokkaampi tapa muodostaa css-merkkijono
            ' 1. Luodaan muuttuja sb StringBuilderilla
            Dim sb As New StringBuilder()
            sb.AppendLine("/* Generated by Color Design Tool */")
            sb.AppendLine(".preview-box {")
            sb.AppendLine($"    background-color: {hexBg}; /* rgb({r}, {g}, {b}) */")
            sb.AppendLine($"    color: {hexFg}; /* rgb({fr}, {fg}, {fb}) */")
            ' The family name is wrapped in single quotes so multi-word names like Segoe UI stay
            ' one CSS value.
            sb.AppendLine($"    font-family: '{cmbFontit.Text}';")
            sb.AppendLine($"    font-size: {cmbkoko.Text}pt;")

            ' CSS: Bold ja Italic lisätään, jos valittu tyyli sisältää jommankumman
            Dim tyyli As String = cmbFontStyles.Text
            If tyyli.Contains("Bold") Then sb.AppendLine("    font-weight: bold;")
            If tyyli.Contains("Italic") Then sb.AppendLine("    font-style: italic;")

            sb.AppendLine("}")

            ' Clipboard.SetText throws if the clipboard cannot be opened, for example when another
            ' process holds it; the Catch below handles that.
            Clipboard.SetText(sb.ToString())
            MessageBox.Show("CSS (HEX & RGB) copied to clipboard!", "Color Design Tool", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error copying to clipboard.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CopyCSSToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyCSSToClipboardToolStripMenuItem.Click
        KopioiCSS()
    End Sub

    '-----------KOODIA VÄRIN OTTAMISEKSI OMISTA ALUEISTA -------------------
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Removes the global hooks and restores system cursors if the form closes during a pick.
        StopPicking()
    End Sub

    ' Hook functions
    Private Sub StartPicking(target As TargetColorType)
        _activeTarget = target

        ' Vaihdetaan kursori ristiksi
        SetCrossCursor()

        ' Using disposes the Process and ProcessModule objects once the module handle has been
        ' read.
        Using currentProcess As Process = Process.GetCurrentProcess()
            Using currentModule As ProcessModule = currentProcess.MainModule
                Dim hInstance As IntPtr = GetModuleHandle(currentModule.ModuleName)
                If _mouseHookID = IntPtr.Zero Then
                    _mouseHookID = SetWindowsHookEx(WH_MOUSE_LL, _mouseProc, hInstance, 0)
                End If

                If _keyboardHookID = IntPtr.Zero Then
                    _keyboardHookID = SetWindowsHookEx(WH_KEYBOARD_LL, _keyboardProc, hInstance, 0)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Can be called more than once: zeroed handles skip unhooking, and cursor restore and target
    ''' reset just repeat.
    ''' </summary>
    Private Sub StopPicking()
        _activeTarget = TargetColorType.None

        ' Palautetaan kursori
        RestoreDefaultCursor()

        If _mouseHookID <> IntPtr.Zero Then
            UnhookWindowsHookEx(_mouseHookID)
            _mouseHookID = IntPtr.Zero
        End If
        If _keyboardHookID <> IntPtr.Zero Then
            UnhookWindowsHookEx(_keyboardHookID)
            _keyboardHookID = IntPtr.Zero
        End If
    End Sub

    ''' <summary>
    ''' Only left-button presses with nCode &gt;= 0 are handled; every other event is passed on
    ''' unchanged. The click is still forwarded, so it also reaches the window under the cursor.
    ''' </summary>
    Private Function MouseHookCallback(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        ' Jos nCode >= 0 niin me saadaan kutsu ottaa tiedot vastaan
        ' lParam osoittaa MSLLHOOKSTRUCT rakenne.
        ' wParam osoittaa viestin, joka näkyy WH_MOUSE_LL indeksin alla
        If nCode >= 0 AndAlso wParam = CType(WM_LBUTTONDOWN, IntPtr) Then
            ' lParam points to the native mouse data; pt holds the click's screen coordinates.
            Dim hookStruct As MSLLHOOKSTRUCT = CType(Marshal.PtrToStructure(lParam, GetType(MSLLHOOKSTRUCT)), MSLLHOOKSTRUCT)

            Dim clickedColor As Color = GetPixelColor(hookStruct.pt.x, hookStruct.pt.y)
            ' Copied to a local because StopPicking resets _activeTarget to None before the queued
            ' ApplyColor runs.
            Dim target As TargetColorType = _activeTarget

            ' BeginInvoke queues ApplyColor so the hook callback can return without waiting for
            ' the UI update.
            Me.BeginInvoke(Sub() ApplyColor(clickedColor, target))

            StopPicking()
        End If

        Return CallNextHookEx(_mouseHookID, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' The first field of the keyboard structure is the virtual-key code, read as an Int32. An
    ''' Escape key-down ends picking without changing any color, and all keys are passed on.
    ''' </summary>
    Private Function KeyboardHookCallback(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        ' lParam osoittaa KBDLLHOOKSTRUCT rakenteeseen, jonka ensimmäinen kenttä on vkCode.
        If nCode >= 0 AndAlso wParam = CType(WM_KEYDOWN, IntPtr) AndAlso Marshal.ReadInt32(lParam) = VK_ESCAPE Then
            StopPicking()
        End If

        Return CallNextHookEx(_keyboardHookID, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' Copies one screen pixel at (x, y) into a 1×1 bitmap's origin. The Graphics is disposed
    ''' before GetPixel reads the bitmap.
    ''' </summary>
    Private Function GetPixelColor(x As Integer, y As Integer) As Color
        Using bmp As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(x, y, 0, 0, New Size(1, 1))
            End Using
            Return bmp.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>
    ''' Writes only the text boxes. Their TextChanged handlers parse the values, move the trackbars
    ''' and repaint, and a None target changes nothing.
    ''' </summary>
    Private Sub ApplyColor(c As Color, target As TargetColorType)
        If target = TargetColorType.BackColor Then
            txtBgR.Text = c.R.ToString()
            txtBgG.Text = c.G.ToString()
            txtBgB.Text = c.B.ToString()
        ElseIf target = TargetColorType.ForeColor Then
            txtFgR.Text = c.R.ToString()
            txtFgG.Text = c.G.ToString()
            txtFgB.Text = c.B.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Ids for the standard arrow cursor that gets replaced, the system crosshair loaded in its
    ''' place, and the action that reloads the cursor scheme.
    ''' </summary>
    Private Const OCR_NORMAL As UInteger = 32512
    Private Const IDC_CROSS As Integer = 32515 ' IDC_CROSS resource ID
    Private Const SPI_SETCURSORS As UInteger = 87

    Private Sub SetCrossCursor()
        Try
            ' hInstance zero loads the shared system crosshair. SetSystemCursor destroys the
            ' handle it is given, so a copy is passed and the shared cursor stays intact.
            Dim hCross As IntPtr = LoadCursor(IntPtr.Zero, IDC_CROSS)
            Dim hCrossCopy As IntPtr = CopyIcon(hCross)
            SetSystemCursor(hCrossCopy, OCR_NORMAL)
        Catch
            ' Ignore cursor errors
        End Try
    End Sub

    Private Sub RestoreDefaultCursor()
        Try
            ' Reloads all system cursors from the user's settings, which puts the normal arrow
            ' back. Only managed exceptions are caught; a False return is ignored.
            SystemParametersInfo(SPI_SETCURSORS, 0, IntPtr.Zero, 0)
        Catch
            ' Ignore cursor errors
        End Try
    End Sub
    '-----------KOODIA VÄRIN OTTAMISEKSI OMISTA ALUEISTA -------------------

    Private Sub PickUpForeColorWithMouseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PickUpForeColorWithMouseToolStripMenuItem.Click
        ' Starts a screen pick whose click fills the foreground channels.
        StartPicking(TargetColorType.ForeColor)
    End Sub

    Private Sub PickupBackcolorWithMouseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PickupBackcolorWithMouseToolStripMenuItem.Click
        ' Starts a screen pick whose click fills the background channels.
        StartPicking(TargetColorType.BackColor)
    End Sub


End Class
