Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixSite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixSite))
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.lstViewSite = New System.Windows.Forms.ListView
        Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnRetour = New System.Windows.Forms.PictureBox
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox
        Me.btnSuivant = New System.Windows.Forms.PictureBox
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.Btn_AddSite = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstAlfaB
        '
        resources.ApplyResources(Me.lstAlfaB, "lstAlfaB")
        Me.lstAlfaB.BackColor = System.Drawing.Color.White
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
        resources.ApplyResources(Me.lstViewSite, "lstViewSite")
        Me.lstViewSite.FullRowSelect = True
        Me.lstViewSite.Name = "lstViewSite"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.Color.White
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_Annuler, "btn_Annuler")
        Me.btn_Annuler.Name = "btn_Annuler"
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
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lbl_Title, "lbl_Title")
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Name = "lbl_Title"
        '
        'Btn_AddSite
        '
        Me.Btn_AddSite.BackColor = System.Drawing.Color.White
        Me.Btn_AddSite.Image = CType(resources.GetObject("Btn_AddSite.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.Btn_AddSite, "Btn_AddSite")
        Me.Btn_AddSite.Name = "Btn_AddSite"
        '
        'frmEntryChoixSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_AddSite)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.lstViewSite)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.PictureBox2)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmEntryChoixSite"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstViewSite As System.Windows.Forms.ListView
    Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Btn_AddSite As System.Windows.Forms.Button

End Class
End Namespace
