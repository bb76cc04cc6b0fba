Imports System.Drawing

Public Class FormatTests
    ''' <summary>A page of "abcdef": "ab" DejaVu Serif 14 bold, the rest the page's own font.</summary>
    Private Shared Function Formatted() As TextPad_Test.Form1
        Dim form = Start()
        Dim box = Page(form)
        box.SelectedText = "abcdef"
        box.Select(0, 2)
        box.SelectionFont = New Font("DejaVu Serif", 14, FontStyle.Bold)
        Return form
    End Function

    ''' <summary>
    ''' Selects one character so that SelectionFont reports that character's own font; this moves
    ''' the selection, so tests read fonts only after their action.
    ''' </summary>
    Private Shared Function FontAt(box As RichTextBox, index As Integer) As Font
        box.Select(index, 1)
        Return box.SelectionFont
    End Function

    <Fact>
    Public Sub FontFamilyKeepsEachCharactersSizeAndStyle()
        Dim form = Formatted()
        Dim box = Page(form)
        Dim fonts = Find(Of ComboBox)(form, "cboFonts")
        ' The range 1..3 covers "b" from the bold serif run and "cd" in the page font, so the
        ' family must be applied run by run.
        box.Select(1, 3)
        fonts.SelectedIndex = fonts.FindStringExact("DejaVu Sans Mono")
        ' Changing the family must give back the selection the user had.
        Assert.Equal(1, box.SelectionStart)
        Assert.Equal(3, box.SelectionLength)
        Assert.Equal("DejaVu Serif", FontAt(box, 0).Name)
        Dim second = FontAt(box, 1), third = FontAt(box, 2)
        ' "b" keeps its 14 Bold from its run, while "c" keeps the page font's 10 Regular.
        Assert.Equal({"DejaVu Sans Mono", "14", "Bold"}, {second.Name, second.Size.ToString(), second.Style.ToString()})
        Assert.Equal({"DejaVu Sans Mono", "10", "Regular"}, {third.Name, third.Size.ToString(), third.Style.ToString()})
        form.Close()
    End Sub

    <Fact>
    Public Sub FontSizeAppliesPickedSizesAndRefusesText()
        Dim form = Formatted()
        Dim box = Page(form)
        Dim sizes = Find(Of ComboBox)(form, "cboFontSize")
        box.Select(1, 2)
        sizes.SelectedIndex = sizes.FindStringExact("20")
        ' Index 2 is "c", inside the range 1..2 that took size 20.
        Assert.Equal(20, FontAt(box, 2).Size)
        box.Select(0, 1)
        sizes.SelectedIndex = sizes.FindStringExact("9")
        ' Only index 0 took 9; index 1 keeps the 20 from the earlier pick and index 3 keeps the
        ' page's 10.
        Assert.Equal({9.0F, 20.0F, 10.0F}, {FontAt(box, 0).Size, FontAt(box, 1).Size, FontAt(box, 3).Size})
        ' Focus goes to the size box first so that validation checks it; text that is not a number
        ' brings one error box and makes ValidateChildren return False.
        sizes.Focus()
        sizes.Text = "μεγάλο"
        Dim valid As Boolean = True
        Assert.Equal({"Μέγεθος γραμμάτων"}, Answering(Sub() valid = form.ValidateChildren(), Press("OK")))
        Assert.False(valid)
        sizes.Text = "12"
        ' A numeric size passes validation without any box.
        Assert.True(form.ValidateChildren())
        form.Close()
    End Sub

    <Fact>
    Public Sub StyleButtonsToggleOneStyleAndKeepTheOthers()
        Dim form = Formatted()
        Dim box = Page(form)
        box.Select(0, 2)
        Click(form, "btnItalic")
        Click(form, "btnUnderline")
        ' Italic and underline are added to the bold already on "ab", and a style that is on shows
        ' its button Flat.
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
        Assert.Equal(FlatStyle.Flat, Find(Of Button)(form, "btnUnderline").FlatStyle)
        Click(form, "btnBold")
        ' Bold turns off on its own, leaving italic and underline, and its button goes back to
        ' Standard with the selection kept.
        Assert.Equal(FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
        Assert.Equal(FlatStyle.Standard, Find(Of Button)(form, "btnBold").FlatStyle)
        Assert.Equal(2, box.SelectionLength)
        box.Select(1, 3)
        Click(form, "btnBold")
        Dim first = FontAt(box, 1), last = FontAt(box, 3)
        ' Over the mixed range 1..3, which starts in bold "b", Bold leaves "b" with the same
        ' family as "d", size 10 and Regular.
        Assert.Equal({last.Name, "10", "Regular"}, {first.Name, first.Size.ToString(), first.Style.ToString()})
        form.Close()
    End Sub

    <Fact>
    Public Sub FontColorTakesTheColourChosen()
        Dim form = Formatted()
        Dim box = Page(form)
        box.Select(2, 2)
        ' PickColor clicks the red base colour in the colour dialog and then OK.
        Answering(Sub() Click(form, "btnFontColor"), PickColor("Red"))
        Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
        Answering(Sub() Click(form, "btnFontColor"), Press("Cancel"))
        ' Cancel in the dialog keeps the colour already applied.
        Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
        box.Select(4, 1)
        ' Index 4 was outside the coloured range 2..3 and stays black.
        Assert.Equal(Color.Black.ToArgb(), box.SelectionColor.ToArgb())
        form.Close()
    End Sub
    <Fact>
    Public Sub AlignmentAlignsTheParagraphAndFlattensItsButton()
        Dim form = Formatted()
        Dim box = Page(form)
        Click(form, "btnCenterAlign")
        Assert.Equal(HorizontalAlignment.Center, box.SelectionAlignment)
        Click(form, "BtnRightAlign")
        Assert.Equal(HorizontalAlignment.Right, box.SelectionAlignment)
        ' Only the button of the current alignment is Flat; the other two go back to Standard.
        Assert.Equal({FlatStyle.Standard, FlatStyle.Standard, FlatStyle.Flat},
                     {"BtnLeftAlign", "btnCenterAlign", "BtnRightAlign"}.Select(Function(n) Find(Of Button)(form, n).FlatStyle).ToArray())
        form.Close()
    End Sub

    <Fact>
    Public Sub BulletsAndIndentKeepTheSelectionAndTheSignSwitchesItsTooltip()
        Dim form = Formatted()
        Dim box = Page(form)
        Dim tips = Find(Of TextPad.TextPad)(form, "TextPad1")
        box.Select(1, 3)
        Click(form, "btnBullets")
        Click(form, "btnIndentIncrease")
        Click(form, "btnIndentSign")
        Click(form, "btnIndentDecrease")
        ' After four paragraph operations the selection 1..3 is still in place.
        Assert.Equal({1, 3}, {box.SelectionStart, box.SelectionLength})
        Dim sign = Find(Of Button)(form, "btnIndentSign")
        ' The tooltip is read through reflection from the control's non-public _ToolTip1 field.
        Dim toolTip = CType(GetType(TextPad.TextPad).GetField("_ToolTip1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tips), ToolTip)
        Assert.Equal("Δεξιά εσοχή", toolTip.GetToolTip(sign))
        Click(form, "btnIndentSign")
        ' Each click on btnIndentSign swaps its tooltip between the two texts.
        Assert.Equal("Αριστερή εσοχή", toolTip.GetToolTip(sign))
        form.Close()
    End Sub

    <Fact>
    Public Sub ZoomSetsTheFactorByItemAndKeepsTheSelection()
        Dim form = Formatted()
        Dim box = Page(form)
        Dim zoom = Find(Of ComboBox)(form, "cboZoom")
        box.Select(2, 3)
        zoom.SelectedIndex = 0
        ' Item 0 sets a zoom factor of 0.75, and item 5 sets 2.0.
        Assert.Equal(0.75F, box.ZoomFactor)
        zoom.SelectedIndex = 5
        Assert.Equal(2.0F, box.ZoomFactor)
        Assert.Equal({2, 3}, {box.SelectionStart, box.SelectionLength})
        form.Close()
    End Sub

    <Fact>
    Public Sub ToolbarFollowsTheSelectionAndTellsTheHost()
        Dim form = Formatted()
        Dim box = Page(form)
        Dim told = 0
        ' Counts how often OnSelectionChangedTextPad is raised, to show that selection changes
        ' reach the host.
        AddHandler Find(Of TextPad.TextPad)(form, "TextPad1").OnSelectionChangedTextPad, Sub() told += 1
        box.Select(0, 2)
        box.SelectionAlignment = HorizontalAlignment.Center
        box.Select(0, 1)
        ' For "a" the toolbar shows that character's font, serif at 14, and the Bold and Center
        ' buttons are Flat.
        Assert.Equal({"DejaVu Serif", "14"}, {Find(Of ComboBox)(form, "cboFonts").Text, Find(Of ComboBox)(form, "cboFontSize").Text})
        Assert.Equal({FlatStyle.Flat, FlatStyle.Flat}, {Find(Of Button)(form, "btnBold").FlatStyle, Find(Of Button)(form, "btnCenterAlign").FlatStyle})
        box.Select(3, 2)
        ' For "de" it shows the page's size 10, and Bold is no longer pressed.
        Assert.Equal("10", Find(Of ComboBox)(form, "cboFontSize").Text)
        Assert.Equal(FlatStyle.Standard, Find(Of Button)(form, "btnBold").FlatStyle)
        Assert.True(told >= 2)
        form.Close()
    End Sub
End Class
