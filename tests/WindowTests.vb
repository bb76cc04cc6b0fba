''' <summary>
''' Tests the window behaviour of the hosted editor: the starting title, zoom and empty page, exit
''' with its save-changes question, the minimize and maximize buttons acting on the host form, and
''' the properties the host sets on the TextPad control.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub StartShowsUntitledPageAtFullZoom()
        Dim form = Start()
        Assert.Equal("Ανώνυμο - TextPad", Find(Of Label)(form, "LblTitle").Text)
        Assert.Equal("100%", Find(Of ComboBox)(form, "cboZoom").Text)
        Assert.Equal("", Page(form).Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ExitAsksForAChangedPageAndClosesTheFormUnlessCancelled()
        Dim form = Start()
        Dim box = Page(form)
        box.SelectedText = "abc"
        box.Select(0, 1)
        ' A font change alone must count as a change, so Exit asks before closing.
        box.SelectionFont = New Drawing.Font("DejaVu Serif", 20)
        box.Select(0, 3)
        Assert.Equal({"Textpad"}, Answering(Sub() Click(form, "btnExit"), Press("Cancel")))
        ' Cancel in the question keeps the form open.
        Assert.True(form.Visible)
        ' No skips saving and the form closes; only one box opens, so the spare OK answer is never
        ' used.
        Assert.Equal({"Textpad"}, Answering(Sub() Click(form, "btnExit"), Press("No"), Press("OK")))
        Assert.True(form.IsDisposed)
        form = Start()
        ' On an unchanged page DoExit disposes the host straight away, since no answers are given
        ' here.
        Find(Of TextPad.TextPad)(form, "TextPad1").DoExit()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub MinimizeAndMaximizeSetTheHostFormsState()
        ' Mono reads WindowState back from the X server, where it stays Normal; the state asked
        ' for is in its own field.
        Dim asked = Function(form As Form) GetType(Form).GetField("window_state", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        Dim host = Start()
        Click(host, "btnMaximize")
        Assert.Equal(FormWindowState.Maximized, asked(host))
        Click(host, "btnMinimize")
        Assert.Equal(FormWindowState.Minimized, asked(host))
        host.Close()
    End Sub

    <Fact>
    Public Sub HostSettingsReachTheTitlePageButtonsAndText()
        Dim form = Start()
        With Find(Of TextPad.TextPad)(form, "TextPad1")
            .FileName = "σημειώσεις"
            .BackColorPaper = Drawing.Color.LightYellow
            .EnableMaximizeButton = False
            .ShowMinMaxButtons = False
            Page(form).SelectedText = "κείμενο"
            ' With nothing selected, GetPlainTextSelected returns Nothing rather than an empty
            ' string.
            Assert.Null(.GetPlainTextSelected())
            Page(form).Select(0, 3)
            Assert.Equal({"κείμενο", "κεί"}, {.GetPlainText(), .GetPlainTextSelected()})
        End With
        Assert.Equal("σημειώσεις - TextPad", Find(Of Label)(form, "LblTitle").Text)
        Assert.Equal(Drawing.Color.LightYellow, Page(form).BackColor)
        ' EnableMaximizeButton disables only maximize; ShowMinMaxButtons hides the buttons while
        ' minimize stays enabled.
        Assert.False(Find(Of Button)(form, "btnMaximize").Enabled)
        Assert.True(Find(Of Button)(form, "btnMinimize").Enabled)
        Assert.False(Find(Of Button)(form, "btnMinimize").Visible)
        form.Close()
    End Sub
End Class
