<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.T3 = New System.Windows.Forms.TextBox
        Me.T119a = New System.Windows.Forms.RadioButton
        Me.T119b = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Draw list:"
        '
        'T3
        '
        Me.T3.Location = New System.Drawing.Point(83, 12)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(255, 21)
        Me.T3.TabIndex = 1
        Me.T3.Text = "shuju/hao.txt"
        '
        'T119a
        '
        Me.T119a.AutoSize = True
        Me.T119a.Checked = True
        Me.T119a.Location = New System.Drawing.Point(83, 44)
        Me.T119a.Name = "T119a"
        Me.T119a.Size = New System.Drawing.Size(71, 16)
        Me.T119a.TabIndex = 2
        Me.T119a.TabStop = True
        Me.T119a.Text = "List mode"
        '
        'T119b
        '
        Me.T119b.AutoSize = True
        Me.T119b.Location = New System.Drawing.Point(190, 44)
        Me.T119b.Name = "T119b"
        Me.T119b.Size = New System.Drawing.Size(95, 16)
        Me.T119b.TabIndex = 3
        Me.T119b.Text = "Picture mode"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 26)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Draw list"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(125, 76)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 26)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Password"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(238, 76)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 26)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Login password"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 116)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T119a)
        Me.Controls.Add(Me.T119b)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LuckyDraw"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents T119a As System.Windows.Forms.RadioButton
    Friend WithEvents T119b As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
