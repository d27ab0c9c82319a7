Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CtlFieldTime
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtTimeValue = New System.Windows.Forms.TextBox
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.BtnOk = New System.Windows.Forms.Button
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TxtTimeValue
        '
        Me.TxtTimeValue.Location = New System.Drawing.Point(3, 25)
        Me.TxtTimeValue.Multiline = True
        Me.TxtTimeValue.Name = "TxtTimeValue"
        Me.TxtTimeValue.Size = New System.Drawing.Size(144, 21)
        Me.TxtTimeValue.TabIndex = 11
        '
        'TxtFieldName
        '
        Me.TxtFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtFieldName.Location = New System.Drawing.Point(3, 5)
        Me.TxtFieldName.Name = "TxtFieldName"
        Me.TxtFieldName.Size = New System.Drawing.Size(209, 19)
        Me.TxtFieldName.Text = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.White
        Me.BtnOk.Location = New System.Drawing.Point(163, 25)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(37, 20)
        Me.BtnOk.TabIndex = 13
        Me.BtnOk.Text = "Ok"
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(12, 54)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(15, 21)
        Me.txtIdField.TabIndex = 15
        Me.txtIdField.Visible = False
        '
        'CtlFieldTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TxtTimeValue)
        Me.Controls.Add(Me.TxtFieldName)
        Me.Name = "CtlFieldTime"
        Me.Size = New System.Drawing.Size(215, 87)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtTimeValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
