Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldSexCount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtlFieldSexCount))
        Me.LabelMale = New System.Windows.Forms.Label
        Me.LabelFemale = New System.Windows.Forms.Label
        Me.LabelUnknown = New System.Windows.Forms.Label
        Me.TxtMaleValue = New System.Windows.Forms.TextBox
        Me.TxtFemaleValue = New System.Windows.Forms.TextBox
        Me.TxtUnknownValue = New System.Windows.Forms.TextBox
        Me.BtnMinus1Male = New System.Windows.Forms.Button
        Me.BtnPlus1Male = New System.Windows.Forms.Button
        Me.BtnMinus1Female = New System.Windows.Forms.Button
        Me.BtnPlus1Female = New System.Windows.Forms.Button
        Me.BtnMinus1Unknown = New System.Windows.Forms.Button
        Me.BtnPlus1Unknown = New System.Windows.Forms.Button
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabelMale
        '
        resources.ApplyResources(Me.LabelMale, "LabelMale")
        Me.LabelMale.Name = "LabelMale"
        '
        'LabelFemale
        '
        resources.ApplyResources(Me.LabelFemale, "LabelFemale")
        Me.LabelFemale.Name = "LabelFemale"
        '
        'LabelUnknown
        '
        resources.ApplyResources(Me.LabelUnknown, "LabelUnknown")
        Me.LabelUnknown.Name = "LabelUnknown"
        '
        'TxtMaleValue
        '
        resources.ApplyResources(Me.TxtMaleValue, "TxtMaleValue")
        Me.TxtMaleValue.Name = "TxtMaleValue"
        '
        'TxtFemaleValue
        '
        resources.ApplyResources(Me.TxtFemaleValue, "TxtFemaleValue")
        Me.TxtFemaleValue.Name = "TxtFemaleValue"
        '
        'TxtUnknownValue
        '
        resources.ApplyResources(Me.TxtUnknownValue, "TxtUnknownValue")
        Me.TxtUnknownValue.Name = "TxtUnknownValue"
        '
        'BtnMinus1Male
        '
        resources.ApplyResources(Me.BtnMinus1Male, "BtnMinus1Male")
        Me.BtnMinus1Male.Name = "BtnMinus1Male"
        '
        'BtnPlus1Male
        '
        resources.ApplyResources(Me.BtnPlus1Male, "BtnPlus1Male")
        Me.BtnPlus1Male.Name = "BtnPlus1Male"
        '
        'BtnMinus1Female
        '
        resources.ApplyResources(Me.BtnMinus1Female, "BtnMinus1Female")
        Me.BtnMinus1Female.Name = "BtnMinus1Female"
        '
        'BtnPlus1Female
        '
        resources.ApplyResources(Me.BtnPlus1Female, "BtnPlus1Female")
        Me.BtnPlus1Female.Name = "BtnPlus1Female"
        '
        'BtnMinus1Unknown
        '
        resources.ApplyResources(Me.BtnMinus1Unknown, "BtnMinus1Unknown")
        Me.BtnMinus1Unknown.Name = "BtnMinus1Unknown"
        '
        'BtnPlus1Unknown
        '
        resources.ApplyResources(Me.BtnPlus1Unknown, "BtnPlus1Unknown")
        Me.BtnPlus1Unknown.Name = "BtnPlus1Unknown"
        '
        'txtIdField
        '
        resources.ApplyResources(Me.txtIdField, "txtIdField")
        Me.txtIdField.Name = "txtIdField"
        '
        'CtlFieldSexCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.BtnMinus1Unknown)
        Me.Controls.Add(Me.BtnPlus1Unknown)
        Me.Controls.Add(Me.BtnMinus1Female)
        Me.Controls.Add(Me.BtnPlus1Female)
        Me.Controls.Add(Me.BtnMinus1Male)
        Me.Controls.Add(Me.BtnPlus1Male)
        Me.Controls.Add(Me.TxtUnknownValue)
        Me.Controls.Add(Me.TxtFemaleValue)
        Me.Controls.Add(Me.TxtMaleValue)
        Me.Controls.Add(Me.LabelUnknown)
        Me.Controls.Add(Me.LabelFemale)
        Me.Controls.Add(Me.LabelMale)
        Me.Name = "CtlFieldSexCount"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelMale As System.Windows.Forms.Label
    Friend WithEvents LabelFemale As System.Windows.Forms.Label
    Friend WithEvents LabelUnknown As System.Windows.Forms.Label
    Friend WithEvents TxtMaleValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtFemaleValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtUnknownValue As System.Windows.Forms.TextBox
    Friend WithEvents BtnMinus1Male As System.Windows.Forms.Button
    Friend WithEvents BtnPlus1Male As System.Windows.Forms.Button
    Friend WithEvents BtnMinus1Female As System.Windows.Forms.Button
    Friend WithEvents BtnPlus1Female As System.Windows.Forms.Button
    Friend WithEvents BtnMinus1Unknown As System.Windows.Forms.Button
    Friend WithEvents BtnPlus1Unknown As System.Windows.Forms.Button
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
