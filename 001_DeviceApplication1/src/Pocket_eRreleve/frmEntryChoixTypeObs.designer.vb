Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixTypeObs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixTypeObs))
        Me.rb_SuiviSite = New System.Windows.Forms.RadioButton
        Me.rb_ObserPonct = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnDataShow = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.btnSuivant = New System.Windows.Forms.PictureBox
        Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack
        Me.btnRetour = New System.Windows.Forms.PictureBox
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'rb_SuiviSite
        '
        resources.ApplyResources(Me.rb_SuiviSite, "rb_SuiviSite")
        Me.rb_SuiviSite.Name = "rb_SuiviSite"
        Me.rb_SuiviSite.TabStop = False
        '
        'rb_ObserPonct
        '
        Me.rb_ObserPonct.Checked = True
        resources.ApplyResources(Me.rb_ObserPonct, "rb_ObserPonct")
        Me.rb_ObserPonct.Name = "rb_ObserPonct"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'btnDataShow
        '
        resources.ApplyResources(Me.btnDataShow, "btnDataShow")
        Me.btnDataShow.Name = "btnDataShow"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'btnSuivant
        '
        resources.ApplyResources(Me.btnSuivant, "btnSuivant")
        Me.btnSuivant.Name = "btnSuivant"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lbl_Title, "lbl_Title")
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Name = "lbl_Title"
        '
        'frmEntryChoixTypeObs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.btnDataShow)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.rb_ObserPonct)
        Me.Controls.Add(Me.rb_SuiviSite)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "frmEntryChoixTypeObs"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rb_SuiviSite As System.Windows.Forms.RadioButton
    Friend WithEvents rb_ObserPonct As System.Windows.Forms.RadioButton
    Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
End Class
End Namespace
