''' <summary>
''' Checks editing on the page through the running form: text inserted via SelectedText, and the
''' undo, redo, copy, cut and paste buttons. Each test starts from a fresh form from Start and
''' closes it at the end.
''' </summary>
Public Class EditTests
    <Fact>
    Public Sub TypedTextShowsOnThePage()
        Dim form = Start()
        Dim box = Page(form)
        box.SelectedText = "Καλημέρα"
        ' The second insert lands at the caret, which sits after the first insert, so the two
        ' pieces join in order and the page counts as modified.
        box.SelectedText = " κόσμε"
        Assert.Equal("Καλημέρα κόσμε", box.Text)
        Assert.True(box.Modified)
        form.Close()
    End Sub

    <Fact>
    Public Sub UndoTakesBackTheLastEditAndRedoRestoresIt()
        Dim form = Start()
        Dim box = Page(form)
        box.SelectedText = "one two"
        Click(form, "btnUndo")
        Assert.Equal("", box.Text)
        Click(form, "btnRedo")
        Assert.Equal("one two", box.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub CutCopyPasteGoThroughTheClipboard()
        Dim form = Start()
        Dim box = Page(form)
        box.SelectedText = "hello world"
        box.Select(0, 5)
        Click(form, "btnCopy")
        ' Copy must leave the selection as it was, so the caret can then be moved to the end, 11,
        ' for the paste.
        Assert.Equal({0, 5}, {box.SelectionStart, box.SelectionLength})
        box.Select(11, 0)
        Click(form, "btnPaste")
        ' Mono's clipboard RTF ends in a paragraph mark, which the paste brings along.
        Assert.StartsWith("hello worldhello", box.Text)
        ' After the paste the caret stays where it was, 11, not after the pasted text.
        Assert.Equal(11, box.SelectionStart)
        box.Select(5, 6)
        Click(form, "btnCut")
        Assert.StartsWith("hellohello", box.Text)
        ' Cutting 5..11 removes " world", leaves nothing selected and puts the caret at the cut
        ' point.
        Assert.Equal({5, 0}, {box.SelectionStart, box.SelectionLength})
        box.Select(0, 0)
        Click(form, "btnPaste")
        Assert.StartsWith(" world", box.Text)
        Assert.Equal(0, box.SelectionStart)
        form.Close()
    End Sub
End Class
