Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataChoix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataChoix))
        Me.PtcDataObs = New System.Windows.Forms.PictureBox
        Me.Label_DataObs = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PctDataImg = New System.Windows.Forms.PictureBox
        Me.LabelDataImg = New System.Windows.Forms.Label
        Me.btn_Menu = New Button
        Me.SuspendLayout()
        '
        'PtcDataObs
        '
        resources.ApplyResources(Me.PtcDataObs, "PtcDataObs")
        Me.PtcDataObs.Name = "PtcDataObs"
        '
        'Label_DataObs
        '
        resources.ApplyResources(Me.Label_DataObs, "Label_DataObs")
        Me.Label_DataObs.BackColor = System.Drawing.Color.Black
        Me.Label_DataObs.ForeColor = System.Drawing.Color.White
        Me.Label_DataObs.Name = "Label_DataObs"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'PctDataImg
        '
        resources.ApplyResources(Me.PctDataImg, "PctDataImg")
        Me.PctDataImg.Name = "PctDataImg"
        '
        'LabelDataImg
        '
        resources.ApplyResources(Me.LabelDataImg, "LabelDataImg")
        Me.LabelDataImg.BackColor = System.Drawing.Color.Black
        Me.LabelDataImg.ForeColor = System.Drawing.Color.White
        Me.LabelDataImg.Name = "LabelDataImg"
        '
        'btn_Menu
        '
        resources.ApplyResources(Me.btn_Menu, "btn_Menu")
        Me.btn_Menu.BackColor = System.Drawing.Color.Black
        Me.btn_Menu.ForeColor = System.Drawing.Color.Coral
        Me.btn_Menu.Image = CType(resources.GetObject("btn_Menu.Image"), System.Drawing.Image)
        Me.btn_Menu.Name = "btn_Menu"
        '
        'frmDataChoix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelDataImg)
        Me.Controls.Add(Me.PctDataImg)
        Me.Controls.Add(Me.PtcDataObs)
        Me.Controls.Add(Me.Label_DataObs)
        Me.Controls.Add(Me.btn_Menu)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "frmDataChoix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Menu As Button
    Friend WithEvents PtcDataObs As System.Windows.Forms.PictureBox
    Friend WithEvents Label_DataObs As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PctDataImg As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDataImg As System.Windows.Forms.Label

End Class
End Namespace
