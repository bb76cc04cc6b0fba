Public Class StartTests
    <Fact>
    Public Sub StartShowsUntitledPageAtFullZoom()
        Dim form As New TextPad_Test.Form1()
        form.Show()
        Application.DoEvents()
        Assert.Equal("Ανώνυμο - TextPad", form.Controls.Find("LblTitle", True)(0).Text)
        Assert.Equal("100%", form.Controls.Find("cboZoom", True)(0).Text)
        form.Close()
    End Sub
End Class
