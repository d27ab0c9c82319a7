Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixSite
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixSite))
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.lstViewSite = New System.Windows.Forms.ListView
        Me.CtlLightGPSTrack = New CtlLightGPSTrack
        Me.btnRetour = New System.Windows.Forms.Button
        Me.btn_Plus = New System.Windows.Forms.Button
        Me.btn_Moins = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'lstAlfaB
        '
        resources.ApplyResources(Me.lstAlfaB, "lstAlfaB")
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items1"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items2"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items3"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items4"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items5"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items6"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items7"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items8"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items9"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items10"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items11"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items12"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items13"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items14"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items15"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items16"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items17"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items18"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items19"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items20"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items21"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items22"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items23"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items24"))
        Me.lstAlfaB.Items.Add(resources.GetString("lstAlfaB.Items25"))
        Me.lstAlfaB.Name = "lstAlfaB"
        '
        'txtNom1
        '
        resources.ApplyResources(Me.txtNom1, "txtNom1")
        Me.txtNom1.Name = "txtNom1"
        '
        'lstViewSite
        '
        Me.lstViewSite.FullRowSelect = True
        resources.ApplyResources(Me.lstViewSite, "lstViewSite")
        Me.lstViewSite.Name = "lstViewSite"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnRetour
        '
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btn_Plus
        '
        Me.btn_Plus.BackColor = System.Drawing.Color.White
        Me.btn_Plus.Image = CType(resources.GetObject("btn_Plus.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_Plus, "btn_Plus")
        Me.btn_Plus.Name = "btn_Plus"
        '
        'btn_Moins
        '
        Me.btn_Moins.BackColor = System.Drawing.Color.White
        Me.btn_Moins.Image = CType(resources.GetObject("btn_Moins.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_Moins, "btn_Moins")
        Me.btn_Moins.Name = "btn_Moins"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.Color.White
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_Annuler, "btn_Annuler")
        Me.btn_Annuler.Name = "btn_Annuler"
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSuivant, "btnSuivant")
        Me.btnSuivant.Name = "btnSuivant"
        '
        'BtnDataShow
        '
        resources.ApplyResources(Me.BtnDataShow, "BtnDataShow")
        Me.BtnDataShow.Name = "BtnDataShow"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'frmEntryChoixSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.lstViewSite)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btn_Plus)
        Me.Controls.Add(Me.btn_Moins)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.PictureBox2)
        Me.MinimizeBox = False
        Me.Name = "frmEntryChoixSite"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox
    Friend WithEvents btn_Moins As System.Windows.Forms.Button
    Friend WithEvents btn_Plus As System.Windows.Forms.Button
    Friend WithEvents btnRetour As System.Windows.Forms.Button
    Friend WithEvents lstViewSite As System.Windows.Forms.ListView
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
End Namespace
