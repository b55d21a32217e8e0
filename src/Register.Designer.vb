<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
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
        Me.LblUnregistered = New System.Windows.Forms.Label()
        Me.TxtKey = New System.Windows.Forms.TextBox()
        Me.BtnRegister = New System.Windows.Forms.Button()
        Me.BtnUnregistered = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUnregistered
        '
        Me.LblUnregistered.Location = New System.Drawing.Point(12, 9)
        Me.LblUnregistered.Name = "LblUnregistered"
        Me.LblUnregistered.Size = New System.Drawing.Size(300, 40)
        Me.LblUnregistered.Text = "This copy of Solo Whist is unregistered. Enter your registration key to register it."
        '
        'TxtKey
        '
        Me.TxtKey.Location = New System.Drawing.Point(12, 55)
        Me.TxtKey.Name = "TxtKey"
        Me.TxtKey.Size = New System.Drawing.Size(300, 20)
        Me.TxtKey.TabIndex = 0
        '
        'BtnRegister
        '
        Me.BtnRegister.Location = New System.Drawing.Point(12, 85)
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnRegister.Size = New System.Drawing.Size(100, 27)
        Me.BtnRegister.TabIndex = 1
        Me.BtnRegister.Text = "Register"
        '
        'BtnUnregistered
        '
        Me.BtnUnregistered.Location = New System.Drawing.Point(142, 85)
        Me.BtnUnregistered.Name = "BtnUnregistered"
        Me.BtnUnregistered.Size = New System.Drawing.Size(170, 27)
        Me.BtnUnregistered.TabIndex = 2
        Me.BtnUnregistered.Text = "Continue Unregistered"
        '
        'Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblUnregistered)
        Me.Controls.Add(Me.TxtKey)
        Me.Controls.Add(Me.BtnRegister)
        Me.Controls.Add(Me.BtnUnregistered)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register Solo Whist"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblUnregistered As System.Windows.Forms.Label
    Friend WithEvents TxtKey As System.Windows.Forms.TextBox
    Friend WithEvents BtnRegister As System.Windows.Forms.Button
    Friend WithEvents BtnUnregistered As System.Windows.Forms.Button
End Class
