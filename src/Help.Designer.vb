<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtRules = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TxtRules
        '
        Me.TxtRules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRules.Multiline = True
        Me.TxtRules.Name = "TxtRules"
        Me.TxtRules.ReadOnly = True
        Me.TxtRules.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 420)
        Me.Controls.Add(Me.TxtRules)
        Me.Name = "Help"
        Me.Text = "Solo Whist Rules"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtRules As System.Windows.Forms.TextBox
End Class
