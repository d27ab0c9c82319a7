Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlField2Lists2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmbValue1 = New System.Windows.Forms.ComboBox
        Me.CmbValue2 = New System.Windows.Forms.ComboBox
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CmbValue1
        '
        Me.CmbValue1.Location = New System.Drawing.Point(9, 45)
        Me.CmbValue1.Name = "CmbValue1"
        Me.CmbValue1.Size = New System.Drawing.Size(96, 22)
        Me.CmbValue1.TabIndex = 13
        '
        'CmbValue2
        '
        Me.CmbValue2.Location = New System.Drawing.Point(109, 45)
        Me.CmbValue2.Name = "CmbValue2"
        Me.CmbValue2.Size = New System.Drawing.Size(96, 22)
        Me.CmbValue2.TabIndex = 14
        '
        'TxtFieldName
        '
        Me.TxtFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtFieldName.Location = New System.Drawing.Point(9, 19)
        Me.TxtFieldName.Name = "TxtFieldName"
        Me.TxtFieldName.Size = New System.Drawing.Size(196, 19)
        Me.TxtFieldName.Text = "Label1"
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(3, 3)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(15, 21)
        Me.txtIdField.TabIndex = 18
        Me.txtIdField.Visible = False
        '
        'CtlField2Lists2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.CmbValue1)
        Me.Controls.Add(Me.CmbValue2)
        Me.Controls.Add(Me.TxtFieldName)
        Me.Name = "CtlField2Lists2"
        Me.Size = New System.Drawing.Size(215, 87)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmbValue1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbValue2 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
