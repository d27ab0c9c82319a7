Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldInteger
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de composants Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de composants Windows Form
    'Elle peut être modifiée à l'aide du Concepteur de composants Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.TxtValUnit = New System.Windows.Forms.Label
        Me.BtnPlus100 = New System.Windows.Forms.Button
        Me.BtnPlus10 = New System.Windows.Forms.Button
        Me.BtnPlus1 = New System.Windows.Forms.Button
        Me.BtnMinus1 = New System.Windows.Forms.Button
        Me.BtnMinus10 = New System.Windows.Forms.Button
        Me.BtnMinus100 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TxtValue
        '
        Me.TxtValue.Location = New System.Drawing.Point(101, 31)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(53, 21)
        Me.TxtValue.TabIndex = 6
        '
        'TxtFieldName
        '
        Me.TxtFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtFieldName.Location = New System.Drawing.Point(6, 33)
        Me.TxtFieldName.Name = "TxtFieldName"
        Me.TxtFieldName.Size = New System.Drawing.Size(89, 16)
        Me.TxtFieldName.Text = "Label1"
        '
        'TxtValUnit
        '
        Me.TxtValUnit.Location = New System.Drawing.Point(160, 31)
        Me.TxtValUnit.Name = "TxtValUnit"
        Me.TxtValUnit.Size = New System.Drawing.Size(52, 16)
        '
        'BtnPlus100
        '
        Me.BtnPlus100.Location = New System.Drawing.Point(5, 3)
        Me.BtnPlus100.Name = "BtnPlus100"
        Me.BtnPlus100.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus100.TabIndex = 8
        Me.BtnPlus100.Text = "+100"
        '
        'BtnPlus10
        '
        Me.BtnPlus10.Location = New System.Drawing.Point(77, 3)
        Me.BtnPlus10.Name = "BtnPlus10"
        Me.BtnPlus10.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus10.TabIndex = 9
        Me.BtnPlus10.Text = "+10"
        '
        'BtnPlus1
        '
        Me.BtnPlus1.Location = New System.Drawing.Point(155, 3)
        Me.BtnPlus1.Name = "BtnPlus1"
        Me.BtnPlus1.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus1.TabIndex = 10
        Me.BtnPlus1.Text = "+1"
        '
        'BtnMinus1
        '
        Me.BtnMinus1.Location = New System.Drawing.Point(155, 58)
        Me.BtnMinus1.Name = "BtnMinus1"
        Me.BtnMinus1.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus1.TabIndex = 13
        Me.BtnMinus1.Text = "-1"
        '
        'BtnMinus10
        '
        Me.BtnMinus10.Location = New System.Drawing.Point(77, 58)
        Me.BtnMinus10.Name = "BtnMinus10"
        Me.BtnMinus10.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus10.TabIndex = 12
        Me.BtnMinus10.Text = "-10"
        '
        'BtnMinus100
        '
        Me.BtnMinus100.Location = New System.Drawing.Point(5, 58)
        Me.BtnMinus100.Name = "BtnMinus100"
        Me.BtnMinus100.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus100.TabIndex = 11
        Me.BtnMinus100.Text = "-100"
        '
        'CtlFieldInteger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.BtnMinus1)
        Me.Controls.Add(Me.BtnMinus10)
        Me.Controls.Add(Me.BtnMinus100)
        Me.Controls.Add(Me.BtnPlus1)
        Me.Controls.Add(Me.BtnPlus10)
        Me.Controls.Add(Me.BtnPlus100)
        Me.Controls.Add(Me.TxtValUnit)
        Me.Controls.Add(Me.TxtFieldName)
        Me.Controls.Add(Me.TxtValue)
        Me.Name = "CtlFieldInteger"
        Me.Size = New System.Drawing.Size(215, 87)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Friend WithEvents TxtValUnit As System.Windows.Forms.Label
    Friend WithEvents BtnPlus100 As System.Windows.Forms.Button
    Friend WithEvents BtnPlus10 As System.Windows.Forms.Button
    Friend WithEvents BtnPlus1 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus1 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus10 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus100 As System.Windows.Forms.Button

End Class
End Namespace
