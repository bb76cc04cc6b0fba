Partial Public Class frmFind
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkWholeWord As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkMatchCase = New System.Windows.Forms.CheckBox()
        Me.ChkWholeWord = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(200, 16)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(80, 24)
        Me.BtnFind.TabIndex = 4
        Me.BtnFind.Text = "Εύρεση"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(200, 48)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Κλείσιμο"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(8, 24)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(168, 20)
        Me.txtFind.TabIndex = 2
        Me.txtFind.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Εύρεση του :"
        '
        'chkMatchCase
        '
        Me.chkMatchCase.Location = New System.Drawing.Point(8, 64)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(168, 16)
        Me.chkMatchCase.TabIndex = 2
        Me.chkMatchCase.Text = "Ταίριασμα πεζών/κεφαλαίων"
        '
        'ChkWholeWord
        '
        Me.ChkWholeWord.Location = New System.Drawing.Point(8, 80)
        Me.ChkWholeWord.Name = "ChkWholeWord"
        Me.ChkWholeWord.Size = New System.Drawing.Size(168, 16)
        Me.ChkWholeWord.TabIndex = 3
        Me.ChkWholeWord.Text = "Ολόκληρη λέξη μόνο"
        '
        'frmFind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(290, 111)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkWholeWord, Me.chkMatchCase, Me.Label1, Me.txtFind, Me.btnClose, Me.BtnFind})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εύρεση"
        Me.ResumeLayout(False)

    End Sub

End Class
