Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtilityChoix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtilityChoix))
        Me.PtcChrono = New System.Windows.Forms.PictureBox
        Me.Label_Chronometre = New System.Windows.Forms.Label
        Me.PtcBoussole = New System.Windows.Forms.PictureBox
        Me.Label_Boussole = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PctCarte = New System.Windows.Forms.PictureBox
        Me.Label_carte = New System.Windows.Forms.Label
        Me.PctTrack = New System.Windows.Forms.PictureBox
        Me.LabelTrack = New System.Windows.Forms.Label
        Me.btnMenu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PtcChrono
        '
        resources.ApplyResources(Me.PtcChrono, "PtcChrono")
        Me.PtcChrono.Name = "PtcChrono"
        '
        'Label_Chronometre
        '
        resources.ApplyResources(Me.Label_Chronometre, "Label_Chronometre")
        Me.Label_Chronometre.BackColor = System.Drawing.Color.Black
        Me.Label_Chronometre.ForeColor = System.Drawing.Color.White
        Me.Label_Chronometre.Name = "Label_Chronometre"
        '
        'PtcBoussole
        '
        resources.ApplyResources(Me.PtcBoussole, "PtcBoussole")
        Me.PtcBoussole.Name = "PtcBoussole"
        '
        'Label_Boussole
        '
        resources.ApplyResources(Me.Label_Boussole, "Label_Boussole")
        Me.Label_Boussole.BackColor = System.Drawing.Color.Black
        Me.Label_Boussole.ForeColor = System.Drawing.Color.White
        Me.Label_Boussole.Name = "Label_Boussole"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'PctCarte
        '
        resources.ApplyResources(Me.PctCarte, "PctCarte")
        Me.PctCarte.Name = "PctCarte"
        '
        'Label_carte
        '
        resources.ApplyResources(Me.Label_carte, "Label_carte")
        Me.Label_carte.BackColor = System.Drawing.Color.Black
        Me.Label_carte.ForeColor = System.Drawing.Color.White
        Me.Label_carte.Name = "Label_carte"
        '
        'PctTrack
        '
        resources.ApplyResources(Me.PctTrack, "PctTrack")
        Me.PctTrack.Name = "PctTrack"
        '
        'LabelTrack
        '
        resources.ApplyResources(Me.LabelTrack, "LabelTrack")
        Me.LabelTrack.BackColor = System.Drawing.Color.Black
        Me.LabelTrack.ForeColor = System.Drawing.Color.White
        Me.LabelTrack.Name = "LabelTrack"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Name = "btnMenu"
        '
        'frmUtilityChoix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.PctTrack)
        Me.Controls.Add(Me.LabelTrack)
        Me.Controls.Add(Me.PctCarte)
        Me.Controls.Add(Me.Label_carte)
        Me.Controls.Add(Me.PtcChrono)
        Me.Controls.Add(Me.Label_Chronometre)
        Me.Controls.Add(Me.PtcBoussole)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.Label_Boussole)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmUtilityChoix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PtcChrono As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Chronometre As System.Windows.Forms.Label
    Friend WithEvents PtcBoussole As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents Label_Boussole As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctCarte As System.Windows.Forms.PictureBox
    Friend WithEvents Label_carte As System.Windows.Forms.Label
    Friend WithEvents PctTrack As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTrack As System.Windows.Forms.Label
End Class
End Namespace
