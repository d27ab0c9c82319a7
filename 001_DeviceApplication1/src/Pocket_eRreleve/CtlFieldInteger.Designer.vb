Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldInteger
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
        Me.BtnMinus1 = New System.Windows.Forms.Button
        Me.BtnMinus10 = New System.Windows.Forms.Button
        Me.BtnMinus100 = New System.Windows.Forms.Button
        Me.BtnPlus1 = New System.Windows.Forms.Button
        Me.BtnPlus10 = New System.Windows.Forms.Button
        Me.BtnPlus100 = New System.Windows.Forms.Button
        Me.TxtValUnit = New System.Windows.Forms.Label
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'BtnMinus1
        '
        Me.BtnMinus1.Location = New System.Drawing.Point(154, 58)
        Me.BtnMinus1.Name = "BtnMinus1"
        Me.BtnMinus1.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus1.TabIndex = 22
        Me.BtnMinus1.Text = "-1"
        '
        'BtnMinus10
        '
        Me.BtnMinus10.Location = New System.Drawing.Point(76, 58)
        Me.BtnMinus10.Name = "BtnMinus10"
        Me.BtnMinus10.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus10.TabIndex = 21
        Me.BtnMinus10.Text = "-10"
        '
        'BtnMinus100
        '
        Me.BtnMinus100.Location = New System.Drawing.Point(4, 58)
        Me.BtnMinus100.Name = "BtnMinus100"
        Me.BtnMinus100.Size = New System.Drawing.Size(55, 25)
        Me.BtnMinus100.TabIndex = 20
        Me.BtnMinus100.Text = "-100"
        '
        'BtnPlus1
        '
        Me.BtnPlus1.Location = New System.Drawing.Point(154, 3)
        Me.BtnPlus1.Name = "BtnPlus1"
        Me.BtnPlus1.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus1.TabIndex = 19
        Me.BtnPlus1.Text = "+1"
        '
        'BtnPlus10
        '
        Me.BtnPlus10.Location = New System.Drawing.Point(76, 3)
        Me.BtnPlus10.Name = "BtnPlus10"
        Me.BtnPlus10.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus10.TabIndex = 18
        Me.BtnPlus10.Text = "+10"
        '
        'BtnPlus100
        '
        Me.BtnPlus100.Location = New System.Drawing.Point(4, 3)
        Me.BtnPlus100.Name = "BtnPlus100"
        Me.BtnPlus100.Size = New System.Drawing.Size(55, 25)
        Me.BtnPlus100.TabIndex = 17
        Me.BtnPlus100.Text = "+100"
        '
        'TxtValUnit
        '
        Me.TxtValUnit.Location = New System.Drawing.Point(175, 31)
        Me.TxtValUnit.Name = "TxtValUnit"
        Me.TxtValUnit.Size = New System.Drawing.Size(35, 21)
        '
        'TxtFieldName
        '
        Me.TxtFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtFieldName.Location = New System.Drawing.Point(5, 33)
        Me.TxtFieldName.Name = "TxtFieldName"
        Me.TxtFieldName.Size = New System.Drawing.Size(107, 16)
        Me.TxtFieldName.Text = "Label1"
        '
        'TxtValue
        '
        Me.TxtValue.Location = New System.Drawing.Point(115, 31)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(53, 21)
        Me.TxtValue.TabIndex = 16
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(0, 0)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(15, 21)
        Me.txtIdField.TabIndex = 25
        Me.txtIdField.Visible = False
        '
        'CtlFieldInteger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.txtIdField)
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
    Friend WithEvents BtnMinus1 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus10 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus100 As System.Windows.Forms.Button
    Friend WithEvents BtnPlus1 As System.Windows.Forms.Button
    Friend WithEvents BtnPlus10 As System.Windows.Forms.Button
    Friend WithEvents BtnPlus100 As System.Windows.Forms.Button
    Friend WithEvents TxtValUnit As System.Windows.Forms.Label
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
