Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldBoolean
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtlFieldBoolean))
        Me.TxtFieldName = New System.Windows.Forms.Label
        Me.BtnFalse = New System.Windows.Forms.PictureBox
        Me.BtnTrue = New System.Windows.Forms.PictureBox
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(3, 3)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(15, 21)
        Me.txtIdField.Visible = False
        '
        'TxtFieldName
        '
        resources.ApplyResources(Me.TxtFieldName, "TxtFieldName")
        Me.TxtFieldName.Name = "TxtFieldName"
        '
        'BtnFalse
        '
        resources.ApplyResources(Me.BtnFalse, "BtnFalse")
        Me.BtnFalse.Name = "BtnFalse"
        '
        'BtnTrue
        '
        resources.ApplyResources(Me.BtnTrue, "BtnTrue")
        Me.BtnTrue.Name = "BtnTrue"
        '
        'CtlFieldBoolean
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.BtnFalse)
        Me.Controls.Add(Me.BtnTrue)
        Me.Controls.Add(Me.TxtFieldName)
        Me.Name = "CtlFieldBoolean"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtFieldName As System.Windows.Forms.Label
    Friend WithEvents BtnFalse As System.Windows.Forms.PictureBox
    Friend WithEvents BtnTrue As System.Windows.Forms.PictureBox
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
