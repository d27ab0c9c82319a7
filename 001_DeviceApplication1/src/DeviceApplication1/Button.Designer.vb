Namespace DeviceApplication1
Partial Class Button
    Inherits System.Windows.Forms.UserControl

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Button
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "Button"
        Me.Size = New System.Drawing.Size(124, 132)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
