Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataChoix
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataChoix))
        Me.PtcDataObs = New System.Windows.Forms.PictureBox
        Me.Label_DataObs = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PctDataImg = New System.Windows.Forms.PictureBox
        Me.LabelDataImg = New System.Windows.Forms.Label
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.PtcOldDataObs = New System.Windows.Forms.PictureBox
        Me.Label_OldDataObs = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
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
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'PtcOldDataObs
        '
        resources.ApplyResources(Me.PtcOldDataObs, "PtcOldDataObs")
        Me.PtcOldDataObs.Name = "PtcOldDataObs"
        '
        'Label_OldDataObs
        '
        resources.ApplyResources(Me.Label_OldDataObs, "Label_OldDataObs")
        Me.Label_OldDataObs.BackColor = System.Drawing.Color.Black
        Me.Label_OldDataObs.ForeColor = System.Drawing.Color.White
        Me.Label_OldDataObs.Name = "Label_OldDataObs"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'frmDataChoix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_OldDataObs)
        Me.Controls.Add(Me.PtcOldDataObs)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.LabelDataImg)
        Me.Controls.Add(Me.PctDataImg)
        Me.Controls.Add(Me.PtcDataObs)
        Me.Controls.Add(Me.Label_DataObs)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "frmDataChoix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PtcDataObs As System.Windows.Forms.PictureBox
    Friend WithEvents Label_DataObs As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PctDataImg As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDataImg As System.Windows.Forms.Label
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents PtcOldDataObs As System.Windows.Forms.PictureBox
    Friend WithEvents Label_OldDataObs As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
