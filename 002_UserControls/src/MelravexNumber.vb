' Adds two designer-editable settings to the numeric input control, a name string and a summary
' flag, held in plain fields with no logic attached.
Imports System.ComponentModel

Namespace UserControls
Public Class MelravexNumber
    Inherits UcNumber

    Private _cellMateName As String = ""
    Private _summary As Boolean = True

    ''' <summary>
    ''' Matching DefaultValue lets the designer skip serializing unchanged values.
    ''' </summary>
    <DefaultValue("")> _
    Public Property CellMateName() As String
        Get
            Return Me._cellMateName
        End Get
        Set(ByVal value As String)
            Me._cellMateName = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property Summary() As Boolean
        Get
            Return Me._summary
        End Get
        Set(ByVal value As Boolean)
            Me._summary = value
        End Set
    End Property
End Class
End Namespace
