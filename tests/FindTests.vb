''' <summary>
''' Tests the find box that btnFind opens: the Search answer fills its text and match-case check and
''' presses its find button, and the tests then check where the page's selection lands.
''' </summary>
Public Class FindTests
    Private Shared Function Search(text As String, matchCase As Boolean) As Action(Of Form)
        Return Sub(f)
                   Find(Of CheckBox)(f, "chkMatchCase").Checked = matchCase
                   Find(Of TextBox)(f, "txtFind").Text = text
                   Click(f, "BtnFind")
               End Sub
    End Function

    <Fact>
    Public Sub FindSelectsNextMatchAndMatchCaseRefusesOtherCase()
        Dim form = Start()
        Dim box = Page(form)
        box.Text = "hello world hello"
        box.Select(11, 0)
        ' Skip(1) drops the find box's own caption; no second box opens, because there is a match
        ' at 12, after the caret at 11.
        Assert.Empty(Answering(Sub() Click(form, "btnFind"), Search("hello", False)).Skip(1))
        Assert.Equal(12, box.SelectionStart)
        Assert.Equal(5, box.SelectionLength)
        box.Select(0, 0)
        ' With match case on, WORLD does not match the lowercase text, so a not-found box follows
        ' the find box and is answered with OK.
        Dim captions = Answering(Sub() Click(form, "btnFind"), Search("WORLD", True), Press("OK"))
        Assert.Equal("Εύρεση", captions(1))
        Answering(Sub() Click(form, "btnFind"), Search("hello", False))
        ' From a caret at 0, the first match is the hello at 0..5.
        Assert.Equal({0, 5}, {box.SelectionStart, box.SelectionLength})
        form.Close()
    End Sub

    <Fact>
    Public Sub CloseAndEmptyFieldAreNoSearch()
        Dim form = Start()
        Dim box = Page(form)
        box.Text = "hello world hello"
        box.Select(6, 5)
        ' A single caption means that only the find box opened; closing it, or searching for empty
        ' text, changes neither the text nor the selection.
        Assert.Single(Answering(Sub() Click(form, "btnFind"), Sub(f) Click(f, "btnClose")))
        Assert.Single(Answering(Sub() Click(form, "btnFind"), Search("", False)))
        Assert.Equal("hello world hello", box.Text)
        Assert.Equal(6, box.SelectionStart)
        Assert.Equal(5, box.SelectionLength)
        form.Close()
    End Sub
End Class
