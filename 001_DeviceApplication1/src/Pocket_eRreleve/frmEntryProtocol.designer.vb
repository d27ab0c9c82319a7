Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryProtocol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryProtocol))
        Me.Keyboard = New System.Windows.Forms.Button
        Me.BtnSuivant = New System.Windows.Forms.PictureBox
        Me.BtnRetour = New System.Windows.Forms.PictureBox
        Me.BtnMenu = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack
        Me.LabelFrmTitle = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Keyboard
        '
        resources.ApplyResources(Me.Keyboard, "Keyboard")
        Me.Keyboard.Name = "Keyboard"
        '
        'BtnSuivant
        '
        resources.ApplyResources(Me.BtnSuivant, "BtnSuivant")
        Me.BtnSuivant.Name = "BtnSuivant"
        '
        'BtnRetour
        '
        resources.ApplyResources(Me.BtnRetour, "BtnRetour")
        Me.BtnRetour.Name = "BtnRetour"
        '
        'BtnMenu
        '
        resources.ApplyResources(Me.BtnMenu, "BtnMenu")
        Me.BtnMenu.Name = "BtnMenu"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Name = "PictureBox3"
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'LabelFrmTitle
        '
        resources.ApplyResources(Me.LabelFrmTitle, "LabelFrmTitle")
        Me.LabelFrmTitle.BackColor = System.Drawing.Color.Black
        Me.LabelFrmTitle.ForeColor = System.Drawing.Color.White
        Me.LabelFrmTitle.Name = "LabelFrmTitle"
        '
        'frmEntryProtocol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LabelFrmTitle)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.BtnSuivant)
        Me.Controls.Add(Me.BtnRetour)
        Me.Controls.Add(Me.BtnMenu)
        Me.Controls.Add(Me.Keyboard)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox5)
        Me.Name = "frmEntryProtocol"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents BtnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents BtnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents Keyboard As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Protected Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
    Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label

End Class
End Namespace
