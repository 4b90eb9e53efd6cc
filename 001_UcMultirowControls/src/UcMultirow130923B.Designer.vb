<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcMultirow130923B
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PNL_Row = New System.Windows.Forms.FlowLayoutPanel()
        Me.PNL_Header = New System.Windows.Forms.FlowLayoutPanel()
        Me.PNL_Footer = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'PNL_Row
        '
        Me.PNL_Row.AutoScroll = True
        Me.PNL_Row.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_Row.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PNL_Row.Location = New System.Drawing.Point(0, 43)
        Me.PNL_Row.Name = "PNL_Row"
        Me.PNL_Row.Size = New System.Drawing.Size(805, 178)
        Me.PNL_Row.TabIndex = 2
        Me.PNL_Row.WrapContents = False
        '
        'PNL_Header
        '
        Me.PNL_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Header.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Header.Name = "PNL_Header"
        Me.PNL_Header.Size = New System.Drawing.Size(805, 43)
        Me.PNL_Header.TabIndex = 3
        '
        'PNL_Footer
        '
        Me.PNL_Footer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Footer.Location = New System.Drawing.Point(0, 221)
        Me.PNL_Footer.Name = "PNL_Footer"
        Me.PNL_Footer.Size = New System.Drawing.Size(805, 31)
        Me.PNL_Footer.TabIndex = 4
        '
        'UcMultirow130923B
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PNL_Row)
        Me.Controls.Add(Me.PNL_Footer)
        Me.Controls.Add(Me.PNL_Header)
        Me.Name = "UcMultirow130923B"
        Me.Size = New System.Drawing.Size(805, 252)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PNL_Row As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Header As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Footer As System.Windows.Forms.FlowLayoutPanel

End Class
