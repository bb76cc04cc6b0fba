' Dialog that gathers a search text and two RichTextBoxFinds flags, which the caller reads after
' it closes. A TextToFind set before showing becomes the box's starting text; Load then clears the
' field, so only the Find button writes a text back and an empty TextToFind after closing means no
' search. MatchCase and WholeWord each hold either their own flag or None, so both can be Or-ed
' into one options value.
Partial Public Class frmFind

    Private _TextToFind As String
    Private _MatchCase As RichTextBoxFinds = RichTextBoxFinds.None
    Private _WholeWord As RichTextBoxFinds = RichTextBoxFinds.None

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Property TextToFind() As String
        Get
            Return _TextToFind
        End Get
        Set(ByVal Value As String)
            _TextToFind = Value
        End Set
    End Property
    Public Property MatchCase() As RichTextBoxFinds
        Get
            Return _MatchCase
        End Get
        Set(ByVal Value As System.Windows.Forms.RichTextBoxFinds)
            _MatchCase = Value
        End Set
    End Property
    Public Property WholeWord() As RichTextBoxFinds
        Get
            Return _WholeWord
        End Get
        Set(ByVal Value As System.Windows.Forms.RichTextBoxFinds)
            _WholeWord = Value
        End Set
    End Property

    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFind.Text = _TextToFind
        ' Only Find hands a text back, so closing from the title bar is no search either.
        _TextToFind = ""
        txtFind.Select()
        txtFind.SelectAll()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Clearing lets the caller treat an empty TextToFind as no search.
        _TextToFind = ""
        Close()
    End Sub

    Private Sub chkMatchCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMatchCase.CheckedChanged
        ' IIf returns Object, which is converted back to the enum on assignment.
        _MatchCase = IIf(chkMatchCase.Checked, RichTextBoxFinds.MatchCase, RichTextBoxFinds.None)

    End Sub

    Private Sub ChkWholeWord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkWholeWord.CheckedChanged
        _WholeWord = IIf(ChkWholeWord.Checked, RichTextBoxFinds.WholeWord, RichTextBoxFinds.None)

    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' An empty box also leaves TextToFind empty, so the caller treats it the same as closing
        ' without a search.
        _TextToFind = txtFind.Text
        Close()
    End Sub

End Class
