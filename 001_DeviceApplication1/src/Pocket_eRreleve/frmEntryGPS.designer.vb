Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryGPS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryGPS))
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Preci = New System.Windows.Forms.Label
        Me.lbDop = New System.Windows.Forms.Label
        Me.lblPrécision = New System.Windows.Forms.Label
        Me.lbPrecision = New System.Windows.Forms.Label
        Me.lblAltitude = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.preci_cadre = New System.Windows.Forms.Label
        Me.LabelFrmTitle = New System.Windows.Forms.Label
        Me.btnDataShow = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblSécurité = New System.Windows.Forms.Label
        Me.btnRetour = New System.Windows.Forms.PictureBox
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox
        Me.btnSuivant = New System.Windows.Forms.PictureBox
        Me.Label_Nom = New System.Windows.Forms.Label
        Me.Keyboard = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.txt_wptName = New System.Windows.Forms.TextBox
        Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack
        Me.btnPos_GPS = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblLongitude
        '
        resources.ApplyResources(Me.lblLongitude, "lblLongitude")
        Me.lblLongitude.Name = "lblLongitude"
        '
        'lblLatitude
        '
        resources.ApplyResources(Me.lblLatitude, "lblLatitude")
        Me.lblLatitude.Name = "lblLatitude"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Preci
        '
        Me.Preci.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.Preci, "Preci")
        Me.Preci.Name = "Preci"
        '
        'lbDop
        '
        resources.ApplyResources(Me.lbDop, "lbDop")
        Me.lbDop.Name = "lbDop"
        '
        'lblPrécision
        '
        resources.ApplyResources(Me.lblPrécision, "lblPrécision")
        Me.lblPrécision.Name = "lblPrécision"
        '
        'lbPrecision
        '
        resources.ApplyResources(Me.lbPrecision, "lbPrecision")
        Me.lbPrecision.Name = "lbPrecision"
        '
        'lblAltitude
        '
        resources.ApplyResources(Me.lblAltitude, "lblAltitude")
        Me.lblAltitude.Name = "lblAltitude"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'preci_cadre
        '
        Me.preci_cadre.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.preci_cadre, "preci_cadre")
        Me.preci_cadre.Name = "preci_cadre"
        '
        'LabelFrmTitle
        '
        Me.LabelFrmTitle.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.LabelFrmTitle, "LabelFrmTitle")
        Me.LabelFrmTitle.ForeColor = System.Drawing.Color.White
        Me.LabelFrmTitle.Name = "LabelFrmTitle"
        '
        'btnDataShow
        '
        resources.ApplyResources(Me.btnDataShow, "btnDataShow")
        Me.btnDataShow.Name = "btnDataShow"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'lblSécurité
        '
        resources.ApplyResources(Me.lblSécurité, "lblSécurité")
        Me.lblSécurité.Name = "lblSécurité"
        '
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'btnSuivant
        '
        resources.ApplyResources(Me.btnSuivant, "btnSuivant")
        Me.btnSuivant.Name = "btnSuivant"
        '
        'Label_Nom
        '
        resources.ApplyResources(Me.Label_Nom, "Label_Nom")
        Me.Label_Nom.Name = "Label_Nom"
        '
        'Keyboard
        '
        resources.ApplyResources(Me.Keyboard, "Keyboard")
        Me.Keyboard.Name = "Keyboard"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Name = "PictureBox3"
        '
        'txt_wptName
        '
        resources.ApplyResources(Me.txt_wptName, "txt_wptName")
        Me.txt_wptName.Name = "txt_wptName"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnPos_GPS
        '
        Me.btnPos_GPS.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPos_GPS.ForeColor = System.Drawing.Color.Coral
        Me.btnPos_GPS.Image = CType(resources.GetObject("btnPos_GPS.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnPos_GPS, "btnPos_GPS")
        Me.btnPos_GPS.Name = "btnPos_GPS"
        '
        'frmEntryGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.txt_wptName)
        Me.Controls.Add(Me.Keyboard)
        Me.Controls.Add(Me.Label_Nom)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnDataShow)
        Me.Controls.Add(Me.LabelFrmTitle)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblAltitude)
        Me.Controls.Add(Me.lbPrecision)
        Me.Controls.Add(Me.lblPrécision)
        Me.Controls.Add(Me.btnPos_GPS)
        Me.Controls.Add(Me.lbDop)
        Me.Controls.Add(Me.Preci)
        Me.Controls.Add(Me.lblLongitude)
        Me.Controls.Add(Me.lblLatitude)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.preci_cadre)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblSécurité)
        Me.MinimizeBox = False
        Me.Name = "frmEntryGPS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Preci As System.Windows.Forms.Label
    Friend WithEvents lbDop As System.Windows.Forms.Label
    Friend WithEvents btnPos_GPS As System.Windows.Forms.Button
    Friend WithEvents lblPrécision As System.Windows.Forms.Label
    Friend WithEvents lbPrecision As System.Windows.Forms.Label
    Friend WithEvents lblAltitude As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents preci_cadre As System.Windows.Forms.Label
    Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
    Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label
    Friend WithEvents btnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSécurité As System.Windows.Forms.Label
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Nom As System.Windows.Forms.Label
    Friend WithEvents Keyboard As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_wptName As System.Windows.Forms.TextBox

End Class
End Namespace
