''' <summary>
''' Exercises the file buttons of the hosted editor (Save As, Save, Open and New) by answering the
''' program's file dialogs and message boxes through Answering. Filter 1 is the RTF format and
''' filter 2 plain text, as the content checks below show. Files live in the shared temp folder from
''' TempFile and are deleted first where a test needs them absent. The captions that Answering
''' returns show which boxes opened and in what order.
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' Starts a fresh form with text already on the page, so the page holds unsaved changes before
    ''' the test's first action.
    ''' </summary>
    Private Shared Function Typed(text As String) As TextPad_Test.Form1
        Dim form = Start()
        Page(form).SelectedText = text
        Return form
    End Function

    <Fact>
    Public Sub SaveAsWritesByFilterThenSaveRewritesThatPathInItsFormat()
        Dim form = Typed("first")
        Dim rtf = TempFile("saved.rtf"), txt = TempFile("saved.txt")
        ' Deleting first makes the later reads prove that this run wrote the files.
        IO.File.Delete(rtf) : IO.File.Delete(txt)
        Dim suggested As String = Nothing
        Answering(Sub() Click(form, "btnSaveAs"), Sub(f)
                                                       ' Reads the name box, the last ComboBox of exactly
                                                       ' that type (the same box PickFile fills), before
                                                       ' PickFile overwrites it.
                                                       suggested = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text
                                                       PickFile(rtf, 1, "Save")(f)
                                                   End Sub)
        ' An untitled page is offered with this default name.
        Assert.Equal("Νέο έγγραφο1", suggested)
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(rtf))
        Assert.Equal(rtf & " - TextPad", Find(Of Label)(form, "LblTitle").Text)
        Page(form).SelectedText = " second"
        ' A second Save As with filter 2 switches the current path and format, so the page is
        ' written as plain text without RTF markup.
        Answering(Sub() Click(form, "btnSaveAs"), PickFile(txt, 2, "Save"))
        Assert.Equal("first second", IO.File.ReadAllText(txt))
        Page(form).SelectedText = " third"
        ' Save opens no dialog and rewrites the .txt path as plain text, so it keeps both the path
        ' and the format from the last Save As.
        Click(form, "btnSave")
        Assert.Equal("first second third", IO.File.ReadAllText(txt))
        form.Close()
    End Sub
    <Fact>
    Public Sub OpenLoadsByFilterShowsTheNameAndKeepsThePageWhenTheFileCannotBeRead()
        Dim form = Start()
        Dim box = Page(form)
        Dim rtf = TempFile("open.rtf"), txt = TempFile("open.txt"), gone = TempFile("gone.rtf")
        ' A small RTF document with a bold run, to check that formatting survives opening with
        ' filter 1.
        IO.File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl{\f0 DejaVu Sans;}}\f0\fs20 \b bold\b0  plain}")
        ' Content that looks like RTF in a .txt file: opened with filter 2, it must appear as
        ' literal text.
        IO.File.WriteAllText(txt, "{\rtf1 raw}")
        IO.File.WriteAllText(gone, "")
        Answering(Sub() Click(form, "btnOpen"), PickFile(rtf, 1, "Open"))
        Assert.Equal("bold plain", box.Text.TrimEnd())
        box.Select(0, 1)
        Assert.True(box.SelectionFont.Bold)
        Assert.Equal(rtf & " - TextPad", Find(Of Label)(form, "LblTitle").Text)
        Answering(Sub() Click(form, "btnOpen"), PickFile(txt, 2, "Open"))
        Assert.Equal("{\rtf1 raw}", box.Text.TrimEnd())
        ' The answer deletes gone.rtf after choosing it in the dialog, so reading it fails; the
        ' captions are the open dialog and then an error box, which is answered with OK.
        Assert.Equal({"Άνοιγμα εγγράφου", "Άνοιγμα αρχείου"}, Answering(Sub() Click(form, "btnOpen"), Sub(f)
                                                                                                   PickFile(gone, 1, "Open")(f)
                                                                                                   IO.File.Delete(gone)
                                                                                               End Sub, Press("OK")))
        ' The failed open keeps both the page text and the title from the last good open.
        Assert.Equal("{\rtf1 raw}", box.Text.TrimEnd())
        Assert.Equal(txt & " - TextPad", Find(Of Label)(form, "LblTitle").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub NewAsksToSaveAChangedPageOnlyUntilItIsSaved()
        Dim form = Typed("draft")
        Dim box = Page(form)
        ' Cancel in the save-changes question abandons New, so the page is unchanged.
        Assert.Equal({"Textpad"}, Answering(Sub() Click(form, "btnNew"), Press("Cancel")))
        Assert.Equal("draft", box.Text)
        ' Yes brings the save dialog; cancelling that dialog also abandons New, so the draft
        ' stays.
        Assert.Equal({"Textpad", "Αποθήκευση εγγράφου"}, Answering(Sub() Click(form, "btnNew"), Press("Yes"), Press("Cancel")))
        Assert.Equal("draft", box.Text)
        ' No discards the changes and starts an untitled page.
        Answering(Sub() Click(form, "btnNew"), Press("No"))
        Assert.Equal("", box.Text)
        Assert.Equal("Ανώνυμο - TextPad", Find(Of Label)(form, "LblTitle").Text)
        box.SelectedText = "kept"
        Dim saved = TempFile("asked.txt")
        IO.File.Delete(saved)
        ' Yes followed by a completed save lets New go on and clear the page.
        Assert.Equal({"Textpad", "Αποθήκευση εγγράφου"}, Answering(Sub() Click(form, "btnNew"), Press("Yes"), PickFile(saved, 2, "Save")))
        Assert.Equal("kept", IO.File.ReadAllText(saved))
        Assert.Equal("", box.Text)
        box.SelectedText = "again"
        ' The file exists from the step above, so a further box follows the dialog and is answered
        ' with OK.
        Answering(Sub() Click(form, "btnSaveAs"), PickFile(saved, 2, "Save"), Press("OK"))
        box.SelectedText = " more"
        ' Text typed after saving makes the page changed again, so New asks once more.
        Assert.Equal({"Textpad"}, Answering(Sub() Click(form, "btnNew"), Press("Cancel")))
        Click(form, "btnSave")
        Assert.Equal("again more", IO.File.ReadAllText(saved))
        ' After Save no box opens, so the Cancel answer is never used and New clears the page at
        ' once.
        Assert.Empty(Answering(Sub() Click(form, "btnNew"), Press("Cancel")))
        Assert.Equal("", box.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesNothingForAnUnchangedPage()
        Dim form = Start()
        Dim txt = TempFile("unchanged.txt")
        IO.File.WriteAllText(txt, "as it was")
        Answering(Sub() Click(form, "btnOpen"), PickFile(txt, 2, "Open"))
        ' With the opened file deleted, any write by Save would recreate it; for an unchanged page
        ' no box opens and no file appears.
        IO.File.Delete(txt)
        Assert.Empty(Answering(Sub() Click(form, "btnSave"), Press("Cancel")))
        Assert.False(IO.File.Exists(txt))
        form.Close()
    End Sub
End Class
