Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlFieldPhoto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtlFieldPhoto))
        Me.PhotoFieldName = New System.Windows.Forms.Label
        Me.PctPhoto = New System.Windows.Forms.PictureBox
        Me.txtIdField = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'PhotoFieldName
        '
        Me.PhotoFieldName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PhotoFieldName.Location = New System.Drawing.Point(15, 5)
        Me.PhotoFieldName.Name = "PhotoFieldName"
        Me.PhotoFieldName.Size = New System.Drawing.Size(171, 19)
        Me.PhotoFieldName.Text = "Photo géoreferencee"
        '
        'PctPhoto
        '
        Me.PctPhoto.Image = CType(resources.GetObject("PctPhoto.Image"), System.Drawing.Image)
        Me.PctPhoto.Location = New System.Drawing.Point(72, 23)
        Me.PctPhoto.Name = "PctPhoto"
        Me.PctPhoto.Size = New System.Drawing.Size(61, 60)
        Me.PctPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtIdField
        '
        Me.txtIdField.Location = New System.Drawing.Point(3, 3)
        Me.txtIdField.Name = "txtIdField"
        Me.txtIdField.Size = New System.Drawing.Size(15, 21)
        Me.txtIdField.TabIndex = 26
        Me.txtIdField.Visible = False
        '
        'CtlFieldPhoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.txtIdField)
        Me.Controls.Add(Me.PctPhoto)
        Me.Controls.Add(Me.PhotoFieldName)
        Me.Name = "CtlFieldPhoto"
        Me.Size = New System.Drawing.Size(215, 87)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PhotoFieldName As System.Windows.Forms.Label
    Friend WithEvents PctPhoto As System.Windows.Forms.PictureBox
    Public WithEvents txtIdField As System.Windows.Forms.TextBox

End Class
End Namespace
