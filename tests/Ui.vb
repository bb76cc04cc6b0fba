<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives TextPad_Test.Form1 as a person would: controls by name, clicks, and answers to the
''' program's own modal boxes and dialogs given from a timer while the click waits on them.
''' </summary>
Module Ui
    Public Function Start() As TextPad_Test.Form1
        ' A failed test may leave its forms open; each test starts with the program alone.
        For Each left As Form In Application.OpenForms.Cast(Of Form)().ToList()
            left.Dispose()
        Next
        Dim form As New TextPad_Test.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Function Page(form As Form) As RichTextBox
        Return Find(Of RichTextBox)(form, "rtfBox")
    End Function

    Public Sub Click(form As Form, name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>Runs act; each modal form that opens meanwhile gets the next answer. Returns their captions.</summary>
    Public Function Answering(act As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim captions As New List(Of String)
        Dim answered As New List(Of Form) From {Application.OpenForms(0)}
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Visible)
                                   If answered.Contains(f) OrElse captions.Count = answers.Length Then Return
                                   answered.Add(f)
                                   captions.Add(f.Text)
                                   ' Posted, so that a box the answer itself opens gets the next tick.
                                   Dim answer = answers(captions.Count - 1)
                                   f.BeginInvoke(New Action(Sub() answer(f)))
                               End Sub
        timer.Start()
        act()
        timer.Dispose()
        Return captions
    End Function

    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Fills a file dialog's name and type, then presses its Open or Save button.</summary>
    Public Function PickFile(path As String, filterIndex As Integer, button As String) As Action(Of Form)
        Return Sub(f)
                   Dim combos = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                   combos(0).SelectedIndex = filterIndex - 1
                   combos(1).Text = path
                   Press(button)(f)
               End Sub
    End Function

    ''' <summary>Clicks the colour dialog's base colour of that name, then OK.</summary>
    Public Function PickColor(name As String) As Action(Of Form)
        Return Sub(f)
                   Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   Dim cells = f.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl").Controls.Cast(Of Control)()
                   Dim cell = cells.First(Function(c) c.GetType().GetField("internalcolor", flags)?.GetValue(c).Name = name)
                   GetType(Control).GetMethod("OnClick", flags).Invoke(cell, {EventArgs.Empty})
                   Press("OK")(f)
               End Sub
    End Function

    Public Function TempFile(name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "textpad-tests")
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function
End Module
