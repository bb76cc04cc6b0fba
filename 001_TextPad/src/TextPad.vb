' Turns a RichTextBox (rtfBox) into a small word processor with its own title bar, file commands,
' clipboard, find, character formatting, alignment, bullets, indents and zoom. Each toolbar
' handler hands off to a Do method, and most of these wrap their work in GetTextSelection and
' SetTextSelection so the user's selection comes back after a toolbar click takes focus. In the
' other direction, rtfBox.SelectionChanged runs the Define status methods, which mirror the
' selection's formatting on the combos and buttons; the ChangedByUser switches mute the combo
' handlers while that happens. File state lives in _FileName, _FileNameWithPath, _FileExt and
' rtfBox.Modified. New, Open and Exit call AskForSave before they discard changes, and the host
' hears about selection changes and exit requests through two events.
Imports System.ComponentModel
Imports TextPad.Module1

<System.AttributeUsage(AttributeTargets.All)> _
  Public Class TextPad
    Inherits System.Windows.Forms.UserControl

#Region "Variables/Events/Enums/Types"
#Region "Variables"
    ''' <summary>
    ''' Untitled marker: DoSave treats a _FileName equal to this as having no path yet and goes to
    ''' Save As.
    ''' </summary>
    Private Const _AnonymousFileName As String = "Ανώνυμο"
    ''' <summary>
    ''' Suffix that SetTextPadTitle appends to the file name in LblTitle.
    ''' </summary>
    Private Const _TitleProgram As String = " - TextPad"

    ''' <summary>
    ''' Full path, set only by a successful Open or Save As; DoSave writes back to it.
    ''' </summary>
    Private _FileNameWithPath As String
    ''' <summary>
    ''' Either "rtf" or "txt". It comes from the filter index chosen in the dialog, not from the
    ''' file's real extension, and DoSave uses it to pick the stream type.
    ''' </summary>
    Private _FileExt As String
    ''' <summary>
    ''' Numbers the name proposed by Save As. It goes up before the dialog opens and back down when
    ''' the dialog is cancelled, so a cancel hands the number back.
    ''' </summary>
    Private _nbrSavesAs As Integer

    ''' <summary>
    ''' Switches is a structure, so its members change in place only through this field; a copy in a
    ''' local would change only the copy.
    ''' </summary>
    Private _Switches As Switches
    Private _ButtonPushState As ButtonPushStateEnum
    ''' <summary>
    ''' Selection snapshot shared by many methods: GetTextSelection fills it and SetTextSelection
    ''' restores it. There is one snapshot, so every GetTextSelection call overwrites the previous
    ''' one.
    ''' </summary>
    Private _StartSelection As Integer
    Private _LengthSelection As Integer

    ''' <summary>
    ''' Either "Left" or "Right"; it picks which indent DoIndent changes, and DoIndentSign toggles
    ''' it.
    ''' </summary>
    Private _IndentSign As String
    ''' <summary>
    ''' Pixels added or removed per indent click, since RichTextBox indents are in pixels.
    ''' </summary>
    Private _IndentStep As Integer = 20
    ''' <summary>
    ''' Smallest indent allowed on either side; OnLoad also uses it as the starting left indent.
    ''' </summary>
    Private _IndentLeftLimit As Integer = 10
    ''' <summary>
    ''' Added to _IndentLeftLimit in NewIndentValid to cap indents below the box width; OnLoad uses
    ''' it as the starting right indent.
    ''' </summary>
    Private _IndentRightLimit As Integer = 10
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised at the end of every selection change, after the toolbar has been updated to match.
    ''' </summary>
    Public Event OnSelectionChangedTextPad()
    ''' <summary>
    ''' Raised by DoExit only after unsaved changes have been dealt with. The control does not close
    ''' anything itself; the host decides.
    ''' </summary>
    Public Event OnExitTextPad()
#End Region

#Region "Enums/Types"
    ''' <summary>
    ''' Pushed shows a button with its second image and a flat style; Normal restores the first
    ''' image and the standard style.
    ''' </summary>
    Private Enum ButtonPushStateEnum
        Pushed = 2
        Normal = 1
    End Enum

    ''' <summary>
    ''' IsFirstTime flags hold off the font combos until OnLoad. ChangedByUser flags hold them off
    ''' while the toolbar mirrors the selection. IsSaved is cleared by New and Open; a save clears
    ''' Modified instead, so edits made after it ask to be saved again.
    ''' </summary>
    Private Structure Switches
        Dim IsSaved As Boolean
        Dim IsFirstTimeFonts As Boolean
        Dim IsFontChangedByUser As Boolean
        Dim IsFirstTimeFontSize As Boolean
        Dim IsFontSizeChangedByUser As Boolean
    End Structure
#End Region

#End Region

#Region "Properties"
    ''' <summary>
    ''' The setter changes only the displayed name and the untitled test in DoSave;
    ''' _FileNameWithPath and _FileExt keep their values.
    ''' </summary>
    <Browsable(False), CategoryAttribute("Data"), _
    Description("Το όνομα του αρχείου κειμένου"), EditorBrowsable()> _
    Public Property FileName() As String
        Get
            Return _FileName
        End Get

        Set(ByVal Value As String)
            _FileName = Value
            SetTextPadTitle()
        End Set
    End Property

    ''' <summary>
    ''' Pushes the color to rtfBox only when it differs from the stored one.
    ''' </summary>
    <Browsable(True), CategoryAttribute("Appearance"), _
        Description("To BackColor του χαρτιού"), EditorBrowsable()> _
    Public Property BackColorPaper() As System.Drawing.Color
        Get
            Return _BackColorPaper
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If Not Value.Equals(_BackColorPaper) Then
                _BackColorPaper = Value
                rtfBox.BackColor = Value
            End If
        End Set
    End Property

    Private _FileName As String
    Private _BackColorPaper As System.Drawing.Color
    Private _EnableMinimizeButton As Boolean
    Private _EnableMaximizeButton As Boolean
    Private _ShowMinMaxButtons As Boolean

    ''' <summary>
    ''' ImgLstControlButtons holds the minimize images at 0 (enabled) and 1 (disabled).
    ''' </summary>
    <Browsable(True), CategoryAttribute("Appearance"), _
        Description("Ενεργοποίηση button Ελαχιστοποίησης;"), _
        EditorBrowsable()> _
        Public Property EnableMinimizeButton() As Boolean
        Get
            Return _EnableMinimizeButton
        End Get
        Set(ByVal Value As Boolean)
            If _EnableMinimizeButton <> Value Then
                _EnableMinimizeButton = Value
                btnMinimize.Enabled = Value
                If Value = True Then
                    btnMinimize.BackgroundImage = ImgLstControlButtons.Images(0)
                Else
                    btnMinimize.BackgroundImage = ImgLstControlButtons.Images(1)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' ImgLstControlButtons holds the maximize images at 2 (enabled) and 3 (disabled).
    ''' </summary>
    <Browsable(True), CategoryAttribute("Appearance"), _
        Description("Ενεργοποίηση button Μεγιστοποίησης;"), _
        EditorBrowsable()> _
        Public Property EnableMaximizeButton() As Boolean
        Get
            Return _EnableMaximizeButton
        End Get
        Set(ByVal Value As Boolean)
            If _EnableMaximizeButton <> Value Then
                _EnableMaximizeButton = Value
                btnMaximize.Enabled = Value
                If Value = True Then
                    btnMaximize.BackgroundImage = ImgLstControlButtons.Images(2)
                Else
                    btnMaximize.BackgroundImage = ImgLstControlButtons.Images(3)
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Only hides or shows both buttons; their Enable flags stay separate and keep their values.
    ''' </summary>
    <Browsable(True), CategoryAttribute("Appearance"), _
        Description("Να εμφανίζονται τα button Ελαχιστοποίησης/Μεγιστοποίησης;"), _
        EditorBrowsable()> _
        Public Property ShowMinMaxButtons() As Boolean
        Get
            Return _ShowMinMaxButtons
        End Get
        Set(ByVal Value As Boolean)
            If _ShowMinMaxButtons <> Value Then
                _ShowMinMaxButtons = Value
                btnMinimize.Visible = Value
                btnMaximize.Visible = Value
            End If
        End Set
    End Property

#End Region

#Region "Methods"
#Region "New"
    ''' <summary>
    ''' InitializeComponent has to come first, since every later step uses designer-made controls.
    ''' The IsFirstTime switches are set before LoadFonts and LoadSizes because those set
    ''' SelectedIndex, which raises the combo handlers; with the switches on, the handlers return at
    ''' once until OnLoad clears them. The Enable and Show fields are assigned directly, bypassing
    ''' their setters, so the button images stay as the designer left them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _FileName = _AnonymousFileName
        _BackColorPaper = System.Drawing.Color.White

        LblTitle.Text = _AnonymousFileName & _TitleProgram

        With _Switches
            .IsSaved = False
            .IsFirstTimeFonts = True
            .IsFirstTimeFontSize = True
            .IsFontChangedByUser = True
            .IsFontSizeChangedByUser = True
        End With
        _nbrSavesAs = 0
        _IndentSign = "Left"

        LoadFonts()
        LoadSizes()
        SetAlignButton(HorizontalAlignment.Left)
        ' Arial 10 matches what LoadFonts and LoadSizes select in the combos (Arial, and index 2,
        ' which is 10).
        rtfBox.Font = New Font("Arial", 10, FontStyle.Regular)
        rtfBox.WordWrap = True

        ' Index 2 maps to a ZoomFactor of 1 in cboZoom_SelectedIndexChanged.
        cboZoom.SelectedIndex = 2

        _EnableMinimizeButton = True
        _EnableMaximizeButton = True
        _ShowMinMaxButtons = True

        _strAbout = "TextPad 1.0 - By Jane Example"
    End Sub
#End Region

#Region "SetTextPadTitle"
    Private Sub SetTextPadTitle()
        LblTitle.Text = _FileName & _TitleProgram
    End Sub
#End Region

#Region "Set Functionality procedures"

#Region "Button New"
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        DoNew()
    End Sub
#End Region

#Region "Button Open"
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        DoOpen()
    End Sub
#End Region

#Region "Button Save"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub
#End Region

#Region "Button SaveAs"
    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        DoSaveAs()
    End Sub
#End Region

#Region "Button PageSetup"
    Private Sub btnPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoPageSetup()
    End Sub
#End Region

#Region "Button PrintPreview"
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoPrintPreview()
    End Sub
#End Region

#Region "Button Print"
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Button Undo"
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        DoUndo()
    End Sub
#End Region

#Region "Button Redo"
    Private Sub btnRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedo.Click
        DoRedo()
    End Sub
#End Region

#Region "Button Cut"
    Private Sub btnCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCut.Click
        DoCut()
    End Sub
#End Region

#Region "Button Copy"
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        DoCopy()
    End Sub
#End Region

#Region "Button Paste"
    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        DoPaste()
    End Sub
#End Region

#Region "Button Find"
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        DoFind()
    End Sub
#End Region

#Region "Button WordWrap"
    Private Sub btnWordWrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
#End Region

#Region "ComboBox Fonts"
    ''' <summary>
    ''' IsFirstTimeFonts is True from the constructor until OnLoad, which drops the event raised
    ''' when LoadFonts fills the list.
    ''' </summary>
    Private Sub cboFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFonts.SelectedIndexChanged
        If (_Switches.IsFirstTimeFonts = True) Then Exit Sub
        DoFontChanged()
    End Sub
#End Region

#Region "ComboBox FontSize"
    ''' <summary>
    ''' Same first-time guard as the font combo, covering the SelectedIndex set in LoadSizes.
    ''' </summary>
    Private Sub cboFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFontSize.SelectedIndexChanged
        If (_Switches.IsFirstTimeFontSize = True) Then Exit Sub
        DoFontSizeChanged()
    End Sub
#End Region

#Region "Button Bold"
    Private Sub btnBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBold.Click
        DoBold()
    End Sub
#End Region

#Region "Button Italic"
    Private Sub btnItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItalic.Click
        DoItalic()
    End Sub
#End Region

#Region "Button Underline"
    Private Sub btnUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnderline.Click
        DoUnderline()
    End Sub
#End Region

#Region "Button FontColor"
    Private Sub btnFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontColor.Click
        DoFontColor()
    End Sub
#End Region

#Region "Button AlignLeft"
    Private Sub BtnLeftAlign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLeftAlign.Click
        DoAlignment(HorizontalAlignment.Left)
    End Sub
#End Region

#Region "Button AlignCenter"
    Private Sub btnCenterAlign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCenterAlign.Click
        DoAlignment(HorizontalAlignment.Center)
    End Sub
#End Region

#Region "Button AlignRight"
    Private Sub BtnRightAlign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRightAlign.Click
        DoAlignment(HorizontalAlignment.Right)
    End Sub
#End Region

#Region "Button Bullets"
    Private Sub btnBullets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBullets.Click
        DoBullets()
    End Sub
#End Region

#Region "Button IndentSign"
    Private Sub btnIndentSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndentSign.Click
        DoIndentSign()
    End Sub
#End Region

#Region "Button IndentDecrease"
    Private Sub btnIndentDecrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnIndentDecrease.Click
        DoIndentDecrease()
    End Sub
#End Region

#Region "Button IndentIncrease"
    Private Sub btnIndentIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnIndentIncrease.Click
        DoIndentIncrease()
    End Sub
#End Region

#Region "Button Exit"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DoExit()
    End Sub
#End Region

#End Region

#Region "Functionality Procedures"

#Region "New"
    Private Sub DoNew()
        ' Asks only when the text changed since the last New, Open or successful save, which
        ' clears Modified.
        If rtfBox.Modified = True And _Switches.IsSaved = False Then
            If AskForSave() = False Then Exit Sub
        End If
        ' The path and extension fields are left alone; DoSave ignores them while _FileName is the
        ' untitled marker.
        rtfBox.Clear()
        _FileName = _AnonymousFileName
        SetTextPadTitle()
        rtfBox.Select(1, 1)
        ' Clearing both flags means the next New, Open or Exit won't prompt until the user edits
        ' again.
        _Switches.IsSaved = False
        rtfBox.Modified = False
    End Sub
#End Region

#Region "Open"
    ''' <summary>
    ''' If AskForSave returns False (Cancel, or a save that failed), the current text stays and no
    ''' dialog opens.
    ''' </summary>
    Private Sub DoOpen()
        If rtfBox.Modified = True And _Switches.IsSaved = False Then
            If AskForSave() = False Then Exit Sub
        End If
        Dim dialogOpen As OpenFileDialog = New OpenFileDialog()
        Try
            With dialogOpen
                .InitialDirectory = Environment.CurrentDirectory
                .Filter = "Rtf files (*.rtf)|*.rtf|Txt files (*.txt)|*.txt"
                .FilterIndex = 1
                .Title = "Άνοιγμα εγγράφου"
                .Multiselect = False
                ' Only the path has to exist; whether the file exists is left to the dialog's own
                ' defaults.
                .CheckPathExists = True
                ' Show the dialog and get result.
                If (.ShowDialog() = System.Windows.Forms.DialogResult.OK _
                    And .FileName.Length > 0) Then
                    ' Open dialog returns a string
                    If (.FilterIndex = 1) Then
                        rtfBox.LoadFile(.FileName)
                        _FileExt = "rtf"
                    Else
                        rtfBox.LoadFile(.FileName, RichTextBoxStreamType.PlainText)
                        _FileExt = "txt"
                    End If
                    ' These assignments come after LoadFile, so a load that throws leaves the
                    ' name, path and extension as they were.
                    _FileNameWithPath = .FileName
                    _FileName = GetFileNameNoPath(.FileName)
                    SetTextPadTitle()
                    _Switches.IsSaved = False
                    ' Freshly loaded text counts as unchanged.
                    rtfBox.Modified = False
                End If
            End With
        Catch ex As Exception
            ' Catches failures from both the dialog and LoadFile.
            MsgBox("Δεν μπορώ να ανοίξω το αρχείο" & vbCrLf & ex.Message, _
            MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Άνοιγμα αρχείου")
        End Try
    End Sub
#End Region

#Region "Save"
    Private Sub DoSave()
        ' Nothing is written when the box reports no change. A successful save clears Modified.
        If rtfBox.Modified = False Then Exit Sub
        ' An untitled document has no _FileNameWithPath to write to, so it goes to the dialog
        ' instead.
        If _FileName = _AnonymousFileName Then
            DoSaveAs()
        Else
            Try
                If _FileExt = "rtf" Then
                    rtfBox.SaveFile(_FileNameWithPath)
                Else
                    rtfBox.SaveFile(_FileNameWithPath, RichTextBoxStreamType.PlainText)
                End If
                ' Reached only after SaveFile returns. On a failure Modified stays True, which
                ' makes AskForSave return False so New, Open or Exit stops.
                rtfBox.Modified = False
            Catch ex As Exception
                MsgBox("Δεν μπορώ να αποθηκεύσω στο αρχείο " & _FileName & vbCrLf & ex.Message, _
                    MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Αποθήκευση αρχείου")
            End Try
        End If
    End Sub
#End Region

#Region "SaveAs"
    ''' <summary>
    ''' DoSaveAs is called by its button and by DoSave for untitled text. Unlike DoSave, it writes
    ''' even when nothing has changed.
    ''' </summary>
    Private Sub DoSaveAs()
        Dim dialogSaveAs As SaveFileDialog = New SaveFileDialog()
        Try
            With dialogSaveAs
                .InitialDirectory = Environment.CurrentDirectory
                .Filter = "Rtf files (*.rtf)|*.rtf|Txt files (*.txt)|*.txt"
                .FilterIndex = 1
                .Title = "Αποθήκευση εγγράφου"
                .OverwritePrompt = True
                .ValidateNames = True

                ' Example: the first Save As proposes the name with 1 after it. Cancelling puts
                ' the counter back to 0, so the next attempt proposes 1 again; after a save, the
                ' next one proposes 2.
                _nbrSavesAs = _nbrSavesAs + 1
                .FileName = "Νέο έγγραφο" & _nbrSavesAs
                If (.ShowDialog() = Windows.Forms.DialogResult.OK _
                    And .FileName.Length > 0) Then
                    ' As in DoOpen, the filter index picks both the written format and _FileExt.
                    If (.FilterIndex = 1) Then
                        rtfBox.SaveFile(.FileName)
                        _FileExt = "rtf"
                    Else
                        rtfBox.SaveFile(.FileName, RichTextBoxStreamType.PlainText)
                        _FileExt = "txt"
                    End If
                    _FileNameWithPath = .FileName
                    _FileName = GetFileNameNoPath(.FileName)
                    SetTextPadTitle()
                    ' IsSaved is not touched here; only Modified records that the text matches the
                    ' file.
                    rtfBox.Modified = False
                Else
                    _nbrSavesAs = _nbrSavesAs - 1
                End If
            End With
        Catch ex As Exception
            ' An exception skips the counter decrement and leaves Modified, the name and the path
            ' unchanged.
            MsgBox("Δεν μπορώ να αποθηκεύσω στο αρχείο" & vbCrLf & ex.Message, _
                    MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Άποθήκευση αρχείου")
        End Try
    End Sub
#End Region

#Region "Page Setup"
    Private Sub DoPageSetup()

    End Sub
#End Region

#Region "Print Preview"
    Private Sub DoPrintPreview()

    End Sub
#End Region

#Region "Undo"
    ''' <summary>
    ''' Undo can change text before the saved start, so the restored snapshot marks the old
    ''' positions and not necessarily the same text.
    ''' </summary>
    Private Sub DoUndo()
        GetTextSelection()
        With rtfBox
            If .CanUndo Then .Undo()
        End With
        SetTextSelection()
    End Sub
#End Region

#Region "Redo"
    Private Sub DoRedo()
        GetTextSelection()
        With rtfBox
            If .CanRedo Then .Redo()
        End With
        SetTextSelection()
    End Sub
#End Region

#Region "Cut"
    ''' <summary>
    ''' The caret ends where the cut text began. Select() first returns focus to rtfBox from the
    ''' toolbar button.
    ''' </summary>
    Private Sub DoCut()
        Dim startSelection As Integer = rtfBox.SelectionStart
        If rtfBox.SelectionLength > 0 Then rtfBox.Cut()
        rtfBox.Select()
        ' With no selection nothing is cut, and the call only moves focus back with the caret
        ' where it was.
        rtfBox.Select(startSelection, 0)
    End Sub
#End Region

#Region "Copy"
    Private Sub DoCopy()
        GetTextSelection()
        If rtfBox.SelectionLength > 0 Then rtfBox.Copy()
        SetTextSelection()
    End Sub
#End Region

#Region "Paste"
    ''' <summary>
    ''' The caret goes back to the start of the pasted text, not after it. Any exception from Paste
    ''' or Select is swallowed and the text is left as the failed call left it.
    ''' </summary>
    Private Sub DoPaste()
        Try
            Dim startSelection As Integer = rtfBox.SelectionStart
            rtfBox.Paste()
            rtfBox.Select()
            rtfBox.Select(startSelection, 0)
        Catch
        End Try
    End Sub
#End Region

#Region "Find"
    Private Sub DoFind()
        GetTextSelection()
        ' The dialog opens filled with the current selection, or empty when there is none.
        Dim textToFind As String = IIf(rtfBox.SelectedText.Length > 0, rtfBox.SelectedText, "")
        Dim dlgFind As frmFind = New frmFind()
        dlgFind.TextToFind = textToFind
        ' Each search starts with MatchCase set to None; the dialog's choice is read back after it
        ' closes.
        dlgFind.MatchCase = RichTextBoxFinds.None
        dlgFind.ShowDialog(Me)
        dlgFind.Dispose()
        ' An empty TextToFind after the dialog closes ends the search and puts the old selection
        ' back.
        If dlgFind.TextToFind = "" Then
            SetTextSelection()
            Exit Sub
        End If
        ' Example: a selection starting at 10 with length 4 searches from 11; a bare caret at 10
        ' searches from 10.
        Dim start As Integer = rtfBox.SelectionStart + IIf(rtfBox.SelectionLength > 0, 1, 0)
        ' The search starts one character after the start of a selection, so text already
        ' selected when the dialog opened is passed over and the next occurrence is found. With
        ' no selection it starts at the caret. Find returns the match's start index or -1. On
        ' success it has already selected the match, so the old selection is not restored.
        Dim matchStart As Integer = rtfBox.Find(dlgFind.TextToFind, start, (dlgFind.MatchCase Or dlgFind.WholeWord))
        If (matchStart < 0) Then
            MsgBox("Δεν βρέθηκε", Microsoft.VisualBasic.MsgBoxStyle.OKOnly + Microsoft.VisualBasic.MsgBoxStyle.Information, "Εύρεση")
            SetTextSelection()
        Else
            rtfBox.Select()
            ' Mono's Find returns the index without selecting the match.
            rtfBox.Select(matchStart, dlgFind.TextToFind.Length)
        End If
    End Sub
#End Region

#Region "Exit"
    ''' <summary>
    ''' Public, so code outside the control can run the same unsaved-changes check. The event is
    ''' skipped when the user cancels or the save fails.
    ''' </summary>
    Public Sub DoExit()
        If rtfBox.Modified = True And _Switches.IsSaved = False Then
            If AskForSave() = False Then Exit Sub
        End If
        RaiseEvent OnExitTextPad()
    End Sub
#End Region

#Region "Minimize"
    Private Sub btnMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimize.Click
        ' In the designer the parent form is not a running window, so nothing is changed there.
        If DesignMode Then Exit Sub
        ' Each click toggles between Minimized and Normal.
        If Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
            Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        Else
            Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Minimized
        End If
    End Sub
#End Region

#Region "Maximize"
    Private Sub btnMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaximize.Click
        If DesignMode Then Exit Sub
        ' Each click toggles between Maximized and Normal.
        If Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        Else
            Me.ParentForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        End If

    End Sub
#End Region

#Region "FormattingText"

#Region "SetFormatButtonStyle"

#Region "Bold"
    ''' <summary>
    ''' Bold is toggled from the selection's current font. SetFontStyle keeps italic and underline,
    ''' so a bold italic selection becomes italic only. The button image is set here directly, not
    ''' left to the SelectionChanged refresh.
    ''' </summary>
    Private Sub DoBold()

        If Not rtfBox.SelectionFont Is Nothing Then
            GetTextSelection()
            Dim currentFont As Font = rtfBox.SelectionFont
            If currentFont.Bold = True Then
                SetFontStyle(currentFont, FontStyle.Regular, "Bold")
                DisplayStyleButton(btnBold, ButtonPushStateEnum.Normal)
            Else
                SetFontStyle(currentFont, FontStyle.Bold, "Bold")
                DisplayStyleButton(btnBold, ButtonPushStateEnum.Pushed)
            End If
            SetTextSelection()
        Else
            ' SelectionFont is Nothing when the selection mixes fonts. This branch builds one font
            ' from the family and size combos and applies it Regular to the whole selection, so
            ' the mixed fonts are replaced and bold is cleared. A mixed selection leaves the combos
            ' empty, and the page's own family and size stand in for them.
            GetTextSelection()
            ' IIf evaluates both branches, which is harmless here because both are plain property
            ' reads.
            Dim myFontItem As Object = IIf(cboFonts.SelectedItem Is Nothing, rtfBox.Font.Name, cboFonts.SelectedItem)
            Dim newFont As System.Drawing.Font = New Font(myFontItem.ToString, _
            CSng(IIf(cboFontSize.Text = "", rtfBox.Font.Size, cboFontSize.Text)), FontStyle.Regular)
            SetFontStyle(newFont, FontStyle.Regular, "Bold")
            DisplayStyleButton(btnBold, ButtonPushStateEnum.Normal)
            SetTextSelection()
        End If
    End Sub
#End Region

#Region "Italic"
    Private Sub DoItalic()
        ' Unlike DoBold, a mixed-font selection (SelectionFont Nothing) is left untouched.
        If rtfBox.SelectionFont Is Nothing Then Exit Sub
        GetTextSelection()
        Dim currentFont As Font = rtfBox.SelectionFont
        If currentFont.Italic = True Then
            SetFontStyle(currentFont, FontStyle.Regular, "Italic")
            DisplayStyleButton(btnItalic, ButtonPushStateEnum.Normal)
        Else
            SetFontStyle(currentFont, FontStyle.Italic, "Italic")
            DisplayStyleButton(btnItalic, ButtonPushStateEnum.Pushed)
        End If
        SetTextSelection()
    End Sub
#End Region

#Region "Underline"
    Private Sub DoUnderline()
        ' Same rule as DoItalic: with mixed fonts nothing happens.
        If rtfBox.SelectionFont Is Nothing Then Exit Sub
        GetTextSelection()
        Dim currentFont As Font = rtfBox.SelectionFont
        If currentFont.Underline = True Then
            SetFontStyle(currentFont, FontStyle.Regular, "Underline")
            DisplayStyleButton(btnUnderline, ButtonPushStateEnum.Normal)
        Else
            SetFontStyle(currentFont, FontStyle.Underline, "Underline")
            DisplayStyleButton(btnUnderline, ButtonPushStateEnum.Pushed)
        End If
        SetTextSelection()
    End Sub
#End Region

#End Region

#Region "SetFont"
    ''' <summary>
    ''' RichTextBox reports Color.Empty for a selection with several colors, so in that case the
    ''' dialog starts with no real color and any color picked is applied.
    ''' </summary>
    Private Sub DoFontColor()
        GetTextSelection()
        Dim dlgColor As ColorDialog = New ColorDialog()
        dlgColor.Color = rtfBox.SelectionColor
        ' Choosing the color already in use makes no change.
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK _
                    And dlgColor.Color.Equals(rtfBox.SelectionColor) = False Then
            rtfBox.SelectionColor = dlgColor.Color
        End If
        SetTextSelection()
    End Sub
#End Region

#Region "SetFontFamily"
    ''' <summary>
    ''' IsFontChangedByUser is False while DefineFontStatus mirrors the selection, so the combo
    ''' change it makes is not applied back to the text. A bare caret gets nothing, and the family
    ''' is set one character at a time so each keeps its own size and style.
    ''' </summary>
    Private Sub DoFontChanged()
        If _Switches.IsFontChangedByUser = False Then Exit Sub
        GetTextSelection()
        If rtfBox.SelectionLength > 0 And cboFonts.SelectedIndex > -1 Then
            SetFontFamilyLetterByLetter()

        End If
        ' The letter-by-letter loop leaves only the last character selected, so the snapshot is
        ' restored afterwards.
        SetTextSelection() ' Reset the starting location and length of selected text 

    End Sub

#End Region

#Region "SetFontSize"
    ''' <summary>
    ''' Same pattern as DoFontChanged, using the size switch and SetFontSizeLetterByLetter.
    ''' </summary>
    Private Sub DoFontSizeChanged()
        If _Switches.IsFontSizeChangedByUser = False Then Exit Sub
        GetTextSelection()
        If rtfBox.SelectionLength > 0 And cboFontSize.SelectedIndex > -1 Then
            SetFontSizeLetterByLetter()
        End If
        SetTextSelection() ' Reset the starting location and length of selected text 
    End Sub
#End Region

#End Region

#Region "Alignment"
    Private Sub DoAlignment(ByVal whatAlignment As HorizontalAlignment)
        GetTextSelection()
        ' RichTextBox applies the alignment to each paragraph the selection touches.
        rtfBox.SelectionAlignment = whatAlignment
        SetAlignButton(whatAlignment)
        SetTextSelection()
    End Sub
#End Region

#Region "Bullets"
    Private Sub DoBullets()
        GetTextSelection()
        ' Toggles bullets for the paragraphs in the selection, based on what SelectionBullet
        ' reports now.
        rtfBox.SelectionBullet = Not rtfBox.SelectionBullet
        SetBulletButton()
        SetTextSelection()

    End Sub
#End Region

#Region "Indent Sign"
    ''' <summary>
    ''' Changes only which side the indent buttons work on; the text is untouched. ImgLstIndentSigns
    ''' holds left at 0 and right at 1.
    ''' </summary>
    Private Sub DoIndentSign()
        GetTextSelection()
        If _IndentSign = "Left" Then
            _IndentSign = "Right"
            btnIndentSign.BackgroundImage = ImgLstIndentSigns.Images(1)
            ToolTip1.SetToolTip(btnIndentSign, "Δεξιά εσοχή")
        Else
            _IndentSign = "Left"
            btnIndentSign.BackgroundImage = ImgLstIndentSigns.Images(0)
            ToolTip1.SetToolTip(btnIndentSign, "Αριστερή εσοχή")
        End If
        SetTextSelection()
    End Sub
#End Region

#Region "Indent Decrease"
    Private Sub DoIndentDecrease()
        DoIndent("Decrease")
    End Sub
#End Region

#Region "Indent Increase"
    Private Sub DoIndentIncrease()
        DoIndent("Increase")
    End Sub
#End Region

#Region "Indent"
    ''' <summary>
    ''' Example with the left sign: indent 10 plus Increase gives 30, which is accepted. Decrease
    ''' from 10 gives -10, which is below 10 and rejected, so the indent stays at 10. Any exception
    ''' is swallowed, and Finally restores the selection either way.
    ''' </summary>
    Private Sub DoIndent(ByVal typeIndent As String)
        GetTextSelection()
        Try
            Dim indentLeft As Integer = rtfBox.SelectionIndent
            Dim indentRight As Integer = rtfBox.SelectionRightIndent
            Dim newIndent As Integer
            Select Case _IndentSign
                Case "Left"
                    If typeIndent = "Decrease" Then
                        newIndent = indentLeft - _IndentStep
                    Else
                        newIndent = indentLeft + _IndentStep
                    End If
                    If NewIndentValid(newIndent, indentLeft, indentRight) Then rtfBox.SelectionIndent = newIndent
                Case "Right"
                    If typeIndent = "Decrease" Then
                        newIndent = indentRight - _IndentStep
                    Else
                        newIndent = indentRight + _IndentStep
                    End If
                    ' Example: in a box 500 wide, a right indent of 480 plus 20 gives 500, which
                    ' is above 500 - 20 = 480 and rejected.
                    If NewIndentValid(newIndent, indentLeft, indentRight) Then rtfBox.SelectionRightIndent = newIndent
            End Select
        Catch
        Finally
            SetTextSelection()
        End Try
    End Sub
#End Region

#Region "Utils"
    ''' <summary>
    ''' Accepts values from _IndentLeftLimit up to the box width minus both limits; with a width of
    ''' 400 that is 10 to 380. The same range is used for left and right indents.
    ''' </summary>
    Private Function NewIndentValid(ByVal newIndent As Integer, ByVal currentIndentLeft As Integer, ByVal currentIndentRight As Integer) As Boolean
        If newIndent < _IndentLeftLimit Then Return False
        If newIndent > rtfBox.Width - (_IndentLeftLimit + _IndentRightLimit) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns False on Cancel, which stops the caller. No continues without saving. Yes runs
    ''' DoSave, which opens Save As for an untitled document, and continues only once it saved.
    ''' </summary>
    Private Function AskForSave() As Boolean
        Select Case MsgBox("Να αποθηκευτούν οι αλλαγές;", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Textpad")
            Case MsgBoxResult.Cancel
                Return False
            Case MsgBoxResult.No
                Return True
            Case MsgBoxResult.Yes
                DoSave()
                ' After a failed save, Modified is still True and the caller stops.
                Return Not rtfBox.Modified
        End Select
    End Function
#End Region

#End Region

#Region "LoadFonts"
    ''' <summary>
    ''' Lists every installed family by name. FindString matches a prefix from the top, so the first
    ''' name starting with Arial is selected, or none (-1) if there is none. Setting SelectedIndex
    ''' raises the combo handler, which the first-time switch mutes during construction. Returns
    ''' False after showing the error.
    ''' </summary>
    Public Function LoadFonts() As Boolean
        Try
            Dim fonts As System.Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection
            Dim fontFamilies As System.Drawing.FontFamily()
            fontFamilies = fonts.Families
            cboFonts.Items.Clear()
            For Each fontSingle As FontFamily In fontFamilies
                cboFonts.Items.Add(fontSingle.Name)
            Next
            cboFonts.SelectedIndex = cboFonts.FindString("Arial", -1)
            Return True
        Catch ex As Exception
            MsgBox("Πρόβλημα στη φόρτωση των γραμματοσειρών" & vbCrLf & ex.Message, _
                    MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "LoadFonts")
            Return False
        End Try
    End Function
#End Region

#Region "LoadSizes"
    ''' <summary>
    ''' Items are Integers; their text is what FindStringExact in DefineFontSizeStatus and CInt in
    ''' SetFontSizeLetterByLetter work with. Index 2 is 10.
    ''' </summary>
    Public Function LoadSizes() As Boolean
        With cboFontSize.Items
            .Clear()
            .Add(8)
            .Add(9)
            .Add(10)
            .Add(11)
            .Add(12)
            .Add(14)
            .Add(16)
            .Add(18)
            .Add(20)
            .Add(22)
            .Add(24)
            .Add(26)
            .Add(28)
            .Add(36)
            .Add(48)
            .Add(72)
        End With
        cboFontSize.SelectedIndex = 2
        Return True
    End Function
#End Region

#Region "DisplayStyleButton"
    ''' <summary>
    ''' The image is picked by upper-cased button name. ImgLstStyle pairs are normal/pushed at 0/1
    ''' (bold), 2/3 (italic) and 4/5 (underline). A button with any other name only gets the
    ''' FlatStyle change below.
    ''' </summary>
    Private Sub DisplayStyleButton(ByRef StyleButton As Button, ByVal BtnPushState As ButtonPushStateEnum)
        Select Case UCase(StyleButton.Name)
            Case "BTNBOLD"
                If BtnPushState = ButtonPushStateEnum.Normal Then
                    StyleButton.BackgroundImage = ImgLstStyle.Images(0)
                Else
                    StyleButton.BackgroundImage = ImgLstStyle.Images(1)
                End If
            Case "BTNITALIC"
                If BtnPushState = ButtonPushStateEnum.Normal Then
                    StyleButton.BackgroundImage = ImgLstStyle.Images(2)
                Else
                    StyleButton.BackgroundImage = ImgLstStyle.Images(3)
                End If
            Case "BTNUNDERLINE"
                If BtnPushState = ButtonPushStateEnum.Normal Then
                    StyleButton.BackgroundImage = ImgLstStyle.Images(4)
                Else
                    StyleButton.BackgroundImage = ImgLstStyle.Images(5)
                End If
        End Select
        If BtnPushState = ButtonPushStateEnum.Pushed Then
            StyleButton.FlatStyle = FlatStyle.Flat
        Else
            StyleButton.FlatStyle = FlatStyle.Standard
        End If
    End Sub
#End Region

#Region "GetTextSelection"
    ''' <summary>
    ''' Taken before an action so SetTextSelection can put the selection back afterwards.
    ''' </summary>
    Private Sub GetTextSelection()
        _StartSelection = rtfBox.SelectionStart
        _LengthSelection = rtfBox.SelectionLength
    End Sub
#End Region

#Region "SetTextSelection"
    ''' <summary>
    ''' Select() with no arguments first gives rtfBox back the focus a toolbar click took, then the
    ''' saved range is reselected. Reselecting raises SelectionChanged, which refreshes the toolbar.
    ''' </summary>
    Private Sub SetTextSelection()
        rtfBox.Select()
        rtfBox.Select(_StartSelection, _LengthSelection)
    End Sub
#End Region

#Region "SetFontFamilyLetterByLetter"
    ''' <summary>
    ''' Example: "abc" selected at 5 visits 5, 6 and 7, giving each character the new family with
    ''' its own size and style. Each Select raises SelectionChanged, which resets cboFonts to that
    ''' character's family, so the chosen item is read into myFontItem before the loop.
    ''' </summary>
    Private Sub SetFontFamilyLetterByLetter()
        Dim startSelection As Integer = rtfBox.SelectionStart
        Dim lengthSelection As Integer = rtfBox.SelectionLength
        Dim currentLetter As Integer
        Dim myFontItem As Object = cboFonts.SelectedItem
        For currentLetter = startSelection To startSelection + lengthSelection - 1
            With rtfBox
                .Select(currentLetter, 1)
                .SelectionFont = New Font(myFontItem.ToString, .SelectionFont.Size, .SelectionFont.Style)
            End With
        Next
    End Sub
#End Region

#Region "SetFontSizeLetterByLetter"
    ''' <summary>
    ''' Same per-character loop as for the family. The size is read before the loop for the same
    ''' reason, and CInt of its text gives whole points.
    ''' </summary>
    Private Sub SetFontSizeLetterByLetter()
        Dim startSelection As Integer = rtfBox.SelectionStart
        Dim lengthSelection As Integer = rtfBox.SelectionLength
        Dim currentLetter As Integer
        Dim myFontItem As Object = cboFontSize.SelectedItem
        For currentLetter = startSelection To startSelection + lengthSelection - 1
            With rtfBox
                .Select(currentLetter, 1)
                .SelectionFont = New Font(.SelectionFont.FontFamily.Name, CInt(myFontItem.ToString), .SelectionFont.Style)
            End With
        Next
    End Sub
#End Region

#Region "SetFontStyle"
    ''' <summary>
    ''' Builds the new style from the two flags not being toggled, taken from currentFont, plus
    ''' newStyle for the one that is; Regular (0) clears it. Example: toggling bold on an italic
    ''' underlined font gives Bold|Italic|Underline. CType is needed because IIf returns Object, and
    ''' any other whatStyleToSet changes nothing.
    ''' </summary>
    Private Sub SetFontStyle(ByVal currentFont As Font, ByVal newStyle As FontStyle, ByVal whatStyleToSet As String)
        Dim newFontStyle As FontStyle = New FontStyle()
        With currentFont
            Select Case UCase(whatStyleToSet)
                Case "BOLD"
                    newFontStyle = CType(newStyle Or IIf(.Italic, FontStyle.Italic, FontStyle.Regular) _
                    Or IIf(.Underline, FontStyle.Underline, FontStyle.Regular), FontStyle)
                    rtfBox.SelectionFont = New Font(.FontFamily, .Size, newFontStyle)
                Case "ITALIC"
                    newFontStyle = CType(IIf(.Bold, FontStyle.Bold, FontStyle.Regular) Or newStyle _
                    Or IIf(.Underline, FontStyle.Underline, FontStyle.Regular), FontStyle)
                    rtfBox.SelectionFont = New Font(.FontFamily, .Size, newFontStyle)
                Case "UNDERLINE"
                    newFontStyle = CType(IIf(.Bold, FontStyle.Bold, FontStyle.Regular) Or IIf(.Italic, FontStyle.Italic, FontStyle.Regular) _
                    Or newStyle, FontStyle)
                    rtfBox.SelectionFont = New Font(.FontFamily, .Size, newFontStyle)
            End Select
        End With
    End Sub
#End Region

#Region "SetAlignButton"
    ''' <summary>
    ''' ImgLstAlignBullets holds normal/pushed pairs at 0/1 (left), 2/3 (center), 4/5 (right) and
    ''' 6/7 (bullets). The chosen button is pushed and flat, and the other two return to normal.
    ''' </summary>
    Private Sub SetAlignButton(ByVal whatAlignment As HorizontalAlignment)
        With ImgLstAlignBullets
            Select Case whatAlignment
                Case HorizontalAlignment.Left
                    BtnLeftAlign.BackgroundImage = .Images(1)
                    BtnLeftAlign.FlatStyle = FlatStyle.Flat
                    btnCenterAlign.BackgroundImage = .Images(2)
                    BtnRightAlign.BackgroundImage = .Images(4)
                    btnCenterAlign.FlatStyle = FlatStyle.Standard
                    BtnRightAlign.FlatStyle = FlatStyle.Standard
                Case HorizontalAlignment.Center
                    btnCenterAlign.BackgroundImage = .Images(3)
                    btnCenterAlign.FlatStyle = FlatStyle.Flat
                    BtnLeftAlign.BackgroundImage = .Images(0)
                    BtnRightAlign.BackgroundImage = .Images(4)
                    BtnLeftAlign.FlatStyle = FlatStyle.Standard
                    BtnRightAlign.FlatStyle = FlatStyle.Standard
                Case HorizontalAlignment.Right
                    BtnRightAlign.BackgroundImage = .Images(5)
                    BtnRightAlign.FlatStyle = FlatStyle.Flat
                    BtnLeftAlign.BackgroundImage = .Images(0)
                    btnCenterAlign.BackgroundImage = .Images(2)
                    BtnLeftAlign.FlatStyle = FlatStyle.Standard
                    btnCenterAlign.FlatStyle = FlatStyle.Standard
            End Select
        End With
    End Sub
#End Region

#Region "SetBulletButton"
    ''' <summary>
    ''' Shows the pushed image while the selection reports bullets, the normal one otherwise.
    ''' </summary>
    Private Sub SetBulletButton()
        With ImgLstAlignBullets
            If rtfBox.SelectionBullet = True Then
                btnBullets.BackgroundImage = .Images(7)
                btnBullets.FlatStyle = FlatStyle.Flat
            Else
                btnBullets.BackgroundImage = .Images(6)
                btnBullets.FlatStyle = FlatStyle.Standard
            End If
        End With
    End Sub
#End Region

#Region "Defining Status"

    ''' <summary>
    ''' With mixed fonts all three style buttons show as not pushed.
    ''' </summary>
    Private Sub DefineFormatButtonStatus()
        Dim currentFont As Font = rtfBox.SelectionFont
        If Not currentFont Is Nothing Then
            If currentFont.Bold = True Then
                DisplayStyleButton(btnBold, ButtonPushStateEnum.Pushed)
            Else
                DisplayStyleButton(btnBold, ButtonPushStateEnum.Normal)
            End If
            If currentFont.Italic = True Then
                DisplayStyleButton(btnItalic, ButtonPushStateEnum.Pushed)
            Else
                DisplayStyleButton(btnItalic, ButtonPushStateEnum.Normal)
            End If
            If currentFont.Underline = True Then
                DisplayStyleButton(btnUnderline, ButtonPushStateEnum.Pushed)
            Else
                DisplayStyleButton(btnUnderline, ButtonPushStateEnum.Normal)
            End If
        Else 'Mixed formatting
            DisplayStyleButton(btnBold, ButtonPushStateEnum.Normal)
            DisplayStyleButton(btnItalic, ButtonPushStateEnum.Normal)
            DisplayStyleButton(btnUnderline, ButtonPushStateEnum.Normal)
        End If
    End Sub

    ''' <summary>
    ''' The switch is off while SelectedIndex is set so the handler it raises doesn't write the font
    ''' back. A mixed selection gets index -1, which leaves the combo empty; DoBold relies on that.
    ''' FindString matches a prefix, so the first item starting with the family name is chosen.
    ''' </summary>
    Private Sub DefineFontStatus() ' This sub defines how to show selected font 
        Dim currentFont As Font = rtfBox.SelectionFont
        _Switches.IsFontChangedByUser = False
        If Not currentFont Is Nothing Then
            Dim selectedFont As String = currentFont.FontFamily.Name
            cboFonts.SelectedIndex = cboFonts.FindString(selectedFont)
        Else
            cboFonts.SelectedIndex = -1
        End If
        _Switches.IsFontChangedByUser = True
    End Sub

    ''' <summary>
    ''' CType rounds the point size to the nearest whole number, with halves going to even (10.5
    ''' becomes 10). A size in the list is selected by index; any other, such as 13, is put in the
    ''' combo's text. A mixed selection gets -1 and leaves the combo empty.
    ''' </summary>
    Private Sub DefineFontSizeStatus()
        Dim currentFont As Font = rtfBox.SelectionFont
        _Switches.IsFontSizeChangedByUser = False
        If Not currentFont Is Nothing Then
            Dim selectedSize As Integer = CType(currentFont.SizeInPoints, Integer)
            Dim selectedSizeStr As String = selectedSize.ToString
            Dim indexFromList As Integer = cboFontSize.FindStringExact(selectedSizeStr)
            If indexFromList > -1 Then
                cboFontSize.SelectedIndex = indexFromList
            Else
                cboFontSize.Text = selectedSize
            End If
        Else
            cboFontSize.SelectedIndex = -1
        End If
        _Switches.IsFontSizeChangedByUser = True
    End Sub

    ''' <summary>
    ''' In every case this ends in SetAlignButton with the selection's current alignment.
    ''' </summary>
    Private Sub DefineAlignButtonStatus()
        Dim alignStyle As HorizontalAlignment = rtfBox.SelectionAlignment
        If Not alignStyle = HorizontalAlignment.Left Then
            Select Case alignStyle
                Case HorizontalAlignment.Left
                    SetAlignButton(HorizontalAlignment.Left)
                Case HorizontalAlignment.Center
                    SetAlignButton(HorizontalAlignment.Center)
                Case HorizontalAlignment.Right
                    SetAlignButton(HorizontalAlignment.Right)
            End Select
        Else
            SetAlignButton(HorizontalAlignment.Left)
        End If
    End Sub
#End Region

#End Region

#Region "Get Plain or Rtf Text"
    Public Function GetPlainText() As String
        Return rtfBox.Text
    End Function

    ''' <summary>
    ''' When nothing is selected the function returns Nothing, since no Return runs.
    ''' </summary>
    Public Function GetPlainTextSelected() As String
        If rtfBox.SelectionLength > 0 Then Return rtfBox.SelectedText
    End Function

    Public Function GetRTFText() As String
        Return rtfBox.Rtf
    End Function

    ''' <summary>
    ''' Returns Nothing when SelectedRtf is Nothing, since no Return runs then.
    ''' </summary>
    Public Function GetRTFTextSelected() As String
        If Not rtfBox.SelectedRtf Is Nothing Then Return rtfBox.SelectedRtf
    End Function
#End Region

#Region "OnLoad"
    ''' <summary>
    ''' From here on the font and size combos react to the user. The starting indents and left
    ''' alignment are applied to the empty document, and Modified is cleared last so the document
    ''' starts out counted as unchanged.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If _Switches.IsFirstTimeFonts = True Then _Switches.IsFirstTimeFonts = False
        If _Switches.IsFirstTimeFontSize = True Then _Switches.IsFirstTimeFontSize = False
        cboZoom.SelectedIndex = 2
        With rtfBox
            .Select()
            .SelectionIndent = _IndentLeftLimit
            .SelectionRightIndent = _IndentRightLimit
            .SelectionAlignment = HorizontalAlignment.Left
            .Modified = False
        End With
    End Sub
#End Region

#Region "SelectionChanged"
    ''' <summary>
    ''' Runs on every selection move, including those made by code such as SetTextSelection and the
    ''' letter-by-letter loops. The combos are updated first with their switches off, then the
    ''' buttons, and then the host is told.
    ''' </summary>
    Private Sub rtfBox_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfBox.SelectionChanged
        DefineFontStatus()
        DefineFontSizeStatus()
        DefineFormatButtonStatus()
        DefineAlignButtonStatus()
        SetBulletButton()
        RaiseEvent OnSelectionChangedTextPad()
    End Sub
#End Region

#Region "Validating"
    ''' <summary>
    ''' CInt is only a test: text such as "12.5" passes (rounded to 12), while non-numeric text
    ''' shows the message. Cancel = True keeps the focus in the combo until the text is valid.
    ''' </summary>
    Private Sub cboFontSize_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboFontSize.Validating
        ' A mixed selection leaves the combo empty, and Mono validates it when the form closes.
        If cboFontSize.Text = "" Then Exit Sub
        Try
            Dim fontSize As Integer = CInt(cboFontSize.Text)
            e.Cancel = False
        Catch
            MsgBox("Δεν δώσατε έγκυρο μέγεθος", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Μέγεθος γραμμάτων")
            e.Cancel = True
        End Try
    End Sub
#End Region

#Region "ComboBox Zoom"
    Private Sub cboZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZoom.SelectedIndexChanged
        GetTextSelection()
        ' Indices 0 to 5 give zoom factors from 0.75 to 2; any other index, such as -1, leaves the
        ' zoom as it was.
        Select Case cboZoom.SelectedIndex
            Case 0
                rtfBox.ZoomFactor = 0.75
            Case 1
                rtfBox.ZoomFactor = 0.85
            Case 2
                rtfBox.ZoomFactor = 1
            Case 3
                rtfBox.ZoomFactor = 1.25
            Case 4
                rtfBox.ZoomFactor = 1.5
            Case 5
                rtfBox.ZoomFactor = 2
        End Select
        If (rtfBox.SelectionLength > -1) Then
            'To reset the selections after the zoom changes
            SetTextSelection()
        End If
    End Sub

#End Region

#Region "Properties Redesigned"
    Private _strAbout As String
    ''' <summary>
    ''' Read-only; its text is set once, in the constructor.
    ''' </summary>
    Public ReadOnly Property About() As String
        Get
            Return (_strAbout)
        End Get
    End Property
#End Region

End Class
