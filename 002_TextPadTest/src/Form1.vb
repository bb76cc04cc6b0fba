Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Shared Sub Main()
        ' Returns once this form closes.
        System.Windows.Forms.Application.Run(New TextPad_Test.Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Control box is hidden, so the pad's exit closes the window.
    ''' </summary>
    Private Sub TextPad1_OnExitTextPad() Handles TextPad1.OnExitTextPad
        Me.Close()
    End Sub
End Class
