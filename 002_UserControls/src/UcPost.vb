' Control whose constructor only runs InitializeComponent to build its designer-defined content.
Option Infer Off
Option Explicit On

Imports System.Windows.Forms

Namespace UserControls
Public Class UcPost

    Public Sub New()
        
        InitializeComponent()

    End Sub

End Class
End Namespace
