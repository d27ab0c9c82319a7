Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryFin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryFin))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.BtnDataShow = New System.Windows.Forms.PictureBox()
        Me.btn_Menu = New System.Windows.Forms.PictureBox()
        Me.btnRetour = New System.Windows.Forms.PictureBox()
        Me.btnProtocol = New System.Windows.Forms.Button()
        Me.btnNvValeur = New System.Windows.Forms.Button()
        Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack()
        Me.btnNvLieu = New System.Windows.Forms.Button()
        Me.btnNvEspèce = New System.Windows.Forms.Button()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox1.Name = "TextBox1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'BtnDataShow
        '
        resources.ApplyResources(Me.BtnDataShow, "BtnDataShow")
        Me.BtnDataShow.Name = "BtnDataShow"
        '
        'btn_Menu
        '
        resources.ApplyResources(Me.btn_Menu, "btn_Menu")
        Me.btn_Menu.Name = "btn_Menu"
        '
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btnProtocol
        '
        resources.ApplyResources(Me.btnProtocol, "btnProtocol")
        Me.btnProtocol.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnProtocol.ForeColor = System.Drawing.Color.Coral
        Me.btnProtocol.Image = CType(resources.GetObject("btnProtocol.Image"), System.Drawing.Image)
        Me.btnProtocol.Name = "btnProtocol"
        '
        'btnNvValeur
        '
        resources.ApplyResources(Me.btnNvValeur, "btnNvValeur")
        Me.btnNvValeur.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnNvValeur.ForeColor = System.Drawing.Color.Coral
        Me.btnNvValeur.Image = CType(resources.GetObject("btnNvValeur.Image"), System.Drawing.Image)
        Me.btnNvValeur.Name = "btnNvValeur"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnNvLieu
        '
        resources.ApplyResources(Me.btnNvLieu, "btnNvLieu")
        Me.btnNvLieu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnNvLieu.ForeColor = System.Drawing.Color.Coral
        Me.btnNvLieu.Image = CType(resources.GetObject("btnNvLieu.Image"), System.Drawing.Image)
        Me.btnNvLieu.Name = "btnNvLieu"
        '
        'btnNvEspèce
        '
        resources.ApplyResources(Me.btnNvEspèce, "btnNvEspèce")
        Me.btnNvEspèce.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnNvEspèce.ForeColor = System.Drawing.Color.Coral
        Me.btnNvEspèce.Image = CType(resources.GetObject("btnNvEspèce.Image"), System.Drawing.Image)
        Me.btnNvEspèce.Name = "btnNvEspèce"
        '
        'lbl_Title
        '
        resources.ApplyResources(Me.lbl_Title, "lbl_Title")
        Me.lbl_Title.BackColor = System.Drawing.Color.Black
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Name = "lbl_Title"
        '
        'frmEntryFin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnProtocol)
        Me.Controls.Add(Me.btn_Menu)
        Me.Controls.Add(Me.btnNvValeur)
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.btnNvLieu)
        Me.Controls.Add(Me.btnNvEspèce)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.MinimizeBox = False
        Me.Name = "frmEntryFin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnNvEspèce As System.Windows.Forms.Button
    Friend WithEvents btnNvLieu As System.Windows.Forms.Button
    Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents btnNvValeur As System.Windows.Forms.Button
    Friend WithEvents btn_Menu As System.Windows.Forms.PictureBox
    Friend WithEvents btnProtocol As System.Windows.Forms.Button
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
End Class
End Namespace
