Partial Class Form1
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

    Friend WithEvents TextPad1 As TextPad.TextPad
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.TextPad1 = New TextPad.TextPad
        Me.SuspendLayout()
        '
        'TextPad1
        '
        Me.TextPad1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPad1.BackColorPaper = System.Drawing.Color.White
        Me.TextPad1.EnableMaximizeButton = True
        Me.TextPad1.EnableMinimizeButton = True
        Me.TextPad1.FileName = "Ανώνυμο"
        Me.TextPad1.Name = "TextPad1"
        Me.TextPad1.ShowMinMaxButtons = True
        Me.TextPad1.Size = New System.Drawing.Size(584, 360)
        Me.TextPad1.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 365)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextPad1})
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TextPad Test"
        Me.ResumeLayout(False)

    End Sub

End Class
