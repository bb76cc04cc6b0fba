Partial Class TextPad
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents ImgLstWordWrap As System.Windows.Forms.ImageList
    Friend WithEvents btnIndentDecrease As System.Windows.Forms.Button
    Friend WithEvents btnIndentIncrease As System.Windows.Forms.Button
    Friend WithEvents ImgLstIndentSigns As System.Windows.Forms.ImageList
    Friend WithEvents btnIndentSign As System.Windows.Forms.Button
    Friend WithEvents ImgLstAlignBullets As System.Windows.Forms.ImageList
    Friend WithEvents ImgLstStyle As System.Windows.Forms.ImageList
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents rtfBox As System.Windows.Forms.RichTextBox
    Friend WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnFontColor As System.Windows.Forms.Button
    Friend WithEvents btnMinimize As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents ImgLstControlButtons As System.Windows.Forms.ImageList
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnMaximize As System.Windows.Forms.Button
    Friend WithEvents btnCut As System.Windows.Forms.Button
    Friend WithEvents btnRedo As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboZoom As System.Windows.Forms.ComboBox
    Friend WithEvents cboFonts As System.Windows.Forms.ComboBox
    Friend WithEvents btnBold As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnItalic As System.Windows.Forms.Button
    Friend WithEvents btnUnderline As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents BtnLeftAlign As System.Windows.Forms.Button
    Friend WithEvents btnCenterAlign As System.Windows.Forms.Button
    Friend WithEvents BtnRightAlign As System.Windows.Forms.Button
    Friend WithEvents PanelBasic As System.Windows.Forms.Panel
    Friend WithEvents btnBullets As System.Windows.Forms.Button
    Friend WithEvents PanelFormat As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.btnMinimize = New System.Windows.Forms.Button()
        Me.btnMaximize = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.PanelBasic = New System.Windows.Forms.Panel()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnCut = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.PanelFormat = New System.Windows.Forms.Panel()
        Me.cboFonts = New System.Windows.Forms.ComboBox()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.btnBold = New System.Windows.Forms.Button()
        Me.btnItalic = New System.Windows.Forms.Button()
        Me.btnUnderline = New System.Windows.Forms.Button()
        Me.btnFontColor = New System.Windows.Forms.Button()
        Me.BtnLeftAlign = New System.Windows.Forms.Button()
        Me.btnCenterAlign = New System.Windows.Forms.Button()
        Me.BtnRightAlign = New System.Windows.Forms.Button()
        Me.btnBullets = New System.Windows.Forms.Button()
        Me.btnIndentSign = New System.Windows.Forms.Button()
        Me.btnIndentDecrease = New System.Windows.Forms.Button()
        Me.btnIndentIncrease = New System.Windows.Forms.Button()
        Me.cboZoom = New System.Windows.Forms.ComboBox()
        Me.rtfBox = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImgLstControlButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstAlignBullets = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstStyle = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstIndentSigns = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstWordWrap = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelBasic.SuspendLayout()
        Me.PanelFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImgLstControlButtons
        '
        Me.ImgLstControlButtons.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'ImgLstAlignBullets
        '
        Me.ImgLstAlignBullets.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'ImgLstStyle
        '
        Me.ImgLstStyle.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'ImgLstIndentSigns
        '
        Me.ImgLstIndentSigns.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'LblTitle
        '
        Me.LblTitle.Location = New System.Drawing.Point(8, 4)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(480, 20)
        '
        'btnMinimize
        '
        Me.btnMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimize.Location = New System.Drawing.Point(508, 2)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(22, 22)
        Me.btnMinimize.Text = "-"
        '
        'btnMaximize
        '
        Me.btnMaximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMaximize.Location = New System.Drawing.Point(532, 2)
        Me.btnMaximize.Name = "btnMaximize"
        Me.btnMaximize.Size = New System.Drawing.Size(22, 22)
        Me.btnMaximize.Text = "□"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(556, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(22, 22)
        Me.btnExit.Text = "X"
        '
        'PanelBasic
        '
        Me.PanelBasic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBasic.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNew, Me.btnOpen, Me.btnSave, Me.btnSaveAs, Me.btnUndo, Me.btnRedo, Me.btnCut, Me.btnCopy, Me.btnPaste, Me.btnFind})
        Me.PanelBasic.Location = New System.Drawing.Point(0, 26)
        Me.PanelBasic.Name = "PanelBasic"
        Me.PanelBasic.Size = New System.Drawing.Size(584, 28)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(2, 2)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(56, 24)
        Me.btnNew.Text = "Νέο"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(60, 2)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(56, 24)
        Me.btnOpen.Text = "Άνοιγμα"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(118, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(56, 24)
        Me.btnSave.Text = "Αποθ."
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(176, 2)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(56, 24)
        Me.btnSaveAs.Text = "Αποθ. ως"
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(234, 2)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(56, 24)
        Me.btnUndo.Text = "Αναίρεση"
        '
        'btnRedo
        '
        Me.btnRedo.Location = New System.Drawing.Point(292, 2)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(56, 24)
        Me.btnRedo.Text = "Επανάλ."
        '
        'btnCut
        '
        Me.btnCut.Location = New System.Drawing.Point(350, 2)
        Me.btnCut.Name = "btnCut"
        Me.btnCut.Size = New System.Drawing.Size(56, 24)
        Me.btnCut.Text = "Αποκοπή"
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(408, 2)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(56, 24)
        Me.btnCopy.Text = "Αντιγρ."
        '
        'btnPaste
        '
        Me.btnPaste.Location = New System.Drawing.Point(466, 2)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(56, 24)
        Me.btnPaste.Text = "Επικόλ."
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(524, 2)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(56, 24)
        Me.btnFind.Text = "Εύρεση"
        '
        'PanelFormat
        '
        Me.PanelFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFormat.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboFonts, Me.cboFontSize, Me.btnBold, Me.btnItalic, Me.btnUnderline, Me.btnFontColor, Me.BtnLeftAlign, Me.btnCenterAlign, Me.BtnRightAlign, Me.btnBullets, Me.btnIndentSign, Me.btnIndentDecrease, Me.btnIndentIncrease, Me.cboZoom})
        Me.PanelFormat.Location = New System.Drawing.Point(0, 54)
        Me.PanelFormat.Name = "PanelFormat"
        Me.PanelFormat.Size = New System.Drawing.Size(584, 28)
        '
        'cboFonts
        '
        Me.cboFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFonts.Location = New System.Drawing.Point(2, 3)
        Me.cboFonts.Name = "cboFonts"
        Me.cboFonts.Size = New System.Drawing.Size(120, 21)
        '
        'cboFontSize
        '
        Me.cboFontSize.Location = New System.Drawing.Point(124, 3)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(44, 21)
        '
        'btnBold
        '
        Me.btnBold.Location = New System.Drawing.Point(172, 2)
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(26, 24)
        Me.btnBold.Text = "B"
        '
        'btnItalic
        '
        Me.btnItalic.Location = New System.Drawing.Point(200, 2)
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(26, 24)
        Me.btnItalic.Text = "I"
        '
        'btnUnderline
        '
        Me.btnUnderline.Location = New System.Drawing.Point(228, 2)
        Me.btnUnderline.Name = "btnUnderline"
        Me.btnUnderline.Size = New System.Drawing.Size(26, 24)
        Me.btnUnderline.Text = "U"
        '
        'btnFontColor
        '
        Me.btnFontColor.Location = New System.Drawing.Point(256, 2)
        Me.btnFontColor.Name = "btnFontColor"
        Me.btnFontColor.Size = New System.Drawing.Size(26, 24)
        Me.btnFontColor.Text = "Χρ"
        '
        'BtnLeftAlign
        '
        Me.BtnLeftAlign.Location = New System.Drawing.Point(284, 2)
        Me.BtnLeftAlign.Name = "BtnLeftAlign"
        Me.BtnLeftAlign.Size = New System.Drawing.Size(26, 24)
        Me.BtnLeftAlign.Text = "Αρ"
        '
        'btnCenterAlign
        '
        Me.btnCenterAlign.Location = New System.Drawing.Point(312, 2)
        Me.btnCenterAlign.Name = "btnCenterAlign"
        Me.btnCenterAlign.Size = New System.Drawing.Size(26, 24)
        Me.btnCenterAlign.Text = "Κε"
        '
        'BtnRightAlign
        '
        Me.BtnRightAlign.Location = New System.Drawing.Point(340, 2)
        Me.BtnRightAlign.Name = "BtnRightAlign"
        Me.BtnRightAlign.Size = New System.Drawing.Size(26, 24)
        Me.BtnRightAlign.Text = "Δε"
        '
        'btnBullets
        '
        Me.btnBullets.Location = New System.Drawing.Point(368, 2)
        Me.btnBullets.Name = "btnBullets"
        Me.btnBullets.Size = New System.Drawing.Size(26, 24)
        Me.btnBullets.Text = "•"
        '
        'btnIndentSign
        '
        Me.btnIndentSign.Location = New System.Drawing.Point(396, 2)
        Me.btnIndentSign.Name = "btnIndentSign"
        Me.btnIndentSign.Size = New System.Drawing.Size(26, 24)
        Me.btnIndentSign.Text = "Εσ"
        Me.ToolTip1.SetToolTip(Me.btnIndentSign, "Αριστερή εσοχή")
        '
        'btnIndentDecrease
        '
        Me.btnIndentDecrease.Location = New System.Drawing.Point(424, 2)
        Me.btnIndentDecrease.Name = "btnIndentDecrease"
        Me.btnIndentDecrease.Size = New System.Drawing.Size(26, 24)
        Me.btnIndentDecrease.Text = "<"
        '
        'btnIndentIncrease
        '
        Me.btnIndentIncrease.Location = New System.Drawing.Point(452, 2)
        Me.btnIndentIncrease.Name = "btnIndentIncrease"
        Me.btnIndentIncrease.Size = New System.Drawing.Size(26, 24)
        Me.btnIndentIncrease.Text = ">"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.Location = New System.Drawing.Point(482, 3)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(64, 21)
        Me.cboZoom.Items.AddRange(New Object() {"75%", "85%", "100%", "125%", "150%", "200%"})
        '
        'rtfBox
        '
        Me.rtfBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfBox.Location = New System.Drawing.Point(0, 84)
        Me.rtfBox.Name = "rtfBox"
        Me.rtfBox.Size = New System.Drawing.Size(584, 276)
        Me.rtfBox.Text = ""
        '
        'TextPad
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.rtfBox, Me.PanelFormat, Me.PanelBasic, Me.btnExit, Me.btnMaximize, Me.btnMinimize, Me.LblTitle})
        Me.Name = "TextPad"
        Me.Size = New System.Drawing.Size(584, 360)
        Me.PanelBasic.ResumeLayout(False)
        Me.PanelFormat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
