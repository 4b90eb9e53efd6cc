Option Infer Off
Option Explicit On

Imports System.Windows.Forms

Namespace UserControls
Partial Class UcPost
    Inherits UcMaskedTextBox

    Private Sub InitializeComponent()

        Me.SuspendLayout()
        ' 
        ' me
        ' 
        Me.Mask = "000-0000"
        Me.Text = "   -"
        Me.PromptChar = " "c
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
