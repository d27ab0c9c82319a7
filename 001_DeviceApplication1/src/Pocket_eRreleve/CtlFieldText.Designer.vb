Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldText
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TxtValue
        '
        Me.TxtValue.Location = New System.Drawing.Point(3, 33)
        Me.TxtValue.Multiline = True
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(209, 42)
        Me.TxtValue.TabIndex = 9
        '
        'TxtFieldName
        '
        Me.TxtFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtFieldName.Location = New System.Drawing.Point(3, 11)
        Me.TxtFieldName.Name = "TxtFieldName"
        Me.TxtFieldName.Size = New System.Drawing.Size(127, 19)
        Me.TxtFieldName.Text = "Label1"
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(3, 0)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(10, 21)
        Me.txtIdField.TabIndex = 16
        Me.txtIdField.Visible = False
        '
        'CtlFieldText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.TxtValue)
        Me.Controls.Add(Me.TxtFieldName)
        Me.Name = "CtlFieldText"
        Me.Size = New System.Drawing.Size(215, 87)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
