Namespace DeviceApplication1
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
    Me.LabelFrmTitle = New System.Windows.Forms.Label()
    Me.PictureBox2 = New System.Windows.Forms.PictureBox()
    Me.BtnDataShow = New System.Windows.Forms.PictureBox()
    Me.btn_Menu = New System.Windows.Forms.Button()
    Me.CtlLightGPSTrack = New DeviceApplication1.CtlLightGPSTrack()
    Me.btnNvLieu = New System.Windows.Forms.Button()
    Me.btnNvEspèce = New System.Windows.Forms.Button()
    Me.btnRetour = New System.Windows.Forms.Button()
    Me.btnNvValeur = New System.Windows.Forms.Button()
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
    'LabelFrmTitle
    '
    resources.ApplyResources(Me.LabelFrmTitle, "LabelFrmTitle")
    Me.LabelFrmTitle.Name = "LabelFrmTitle"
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
    Me.btn_Menu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.btn_Menu.ForeColor = System.Drawing.Color.Coral
    Me.btn_Menu.Image = CType(resources.GetObject("btn_Menu.Image"), System.Drawing.Image)
    Me.btn_Menu.Name = "btn_Menu"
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
    Me.btnNvLieu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.btnNvLieu.ForeColor = System.Drawing.Color.Coral
    Me.btnNvLieu.Image = CType(resources.GetObject("btnNvLieu.Image"), System.Drawing.Image)
    Me.btnNvLieu.Name = "btnNvLieu"
    '
    'btnNvEspèce
    '
    resources.ApplyResources(Me.btnNvEspèce, "btnNvEspèce")
    Me.btnNvEspèce.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.btnNvEspèce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.btnNvEspèce.ForeColor = System.Drawing.Color.Coral
    Me.btnNvEspèce.Image = CType(resources.GetObject("btnNvEspèce.Image"), System.Drawing.Image)
    Me.btnNvEspèce.Name = "btnNvEspèce"
    '
    'btnRetour
    '
    resources.ApplyResources(Me.btnRetour, "btnRetour")
    Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.btnRetour.ForeColor = System.Drawing.Color.Coral
    Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
    Me.btnRetour.Name = "btnRetour"
    '
    'btnNvValeur
    '
    resources.ApplyResources(Me.btnNvValeur, "btnNvValeur")
    Me.btnNvValeur.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.btnNvValeur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.btnNvValeur.ForeColor = System.Drawing.Color.Coral
    Me.btnNvValeur.Image = CType(resources.GetObject("btnNvValeur.Image"), System.Drawing.Image)
    Me.btnNvValeur.Name = "btnNvValeur"
    '
    'frmEntryFin
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    resources.ApplyResources(Me, "$this")
    Me.ControlBox = False
    Me.Controls.Add(Me.btnNvValeur)
    Me.Controls.Add(Me.BtnDataShow)
    Me.Controls.Add(Me.btn_Menu)
    Me.Controls.Add(Me.LabelFrmTitle)
    Me.Controls.Add(Me.CtlLightGPSTrack)
    Me.Controls.Add(Me.btnNvLieu)
    Me.Controls.Add(Me.btnNvEspèce)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.btnRetour)
    Me.Controls.Add(Me.PictureBox2)
    Me.MinimizeBox = False
    Me.Name = "frmEntryFin"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnRetour As System.Windows.Forms.Button
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents btnNvEspèce As System.Windows.Forms.Button
  Friend WithEvents btnNvLieu As System.Windows.Forms.Button
  Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label
  Friend WithEvents btn_Menu As System.Windows.Forms.Button
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
  Friend WithEvents btnNvValeur As System.Windows.Forms.Button
End Class
End Namespace
