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

End Class
