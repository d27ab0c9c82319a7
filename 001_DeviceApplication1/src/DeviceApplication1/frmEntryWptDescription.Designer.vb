Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryWptDescription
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryWptDescription))
        Me.Button1 = New System.Windows.Forms.Button
        Me.TXT_DescriptionZoneEtude = New System.Windows.Forms.TextBox
        Me.TXT_NomWpt = New System.Windows.Forms.TextBox
        Me.Clavier = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelFrmTitle = New System.Windows.Forms.Label
        Me.PtcShowData = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.label_WptNom = New System.Windows.Forms.Label
        Me.Label_Description = New System.Windows.Forms.Label
        Me.CtlLightGPSTrack = New CtlLightGPSTrack
        Me.btnRetour = New DeviceApplication1.Button
        Me.btnMenu = New DeviceApplication1.Button
        Me.btnSuivant = New DeviceApplication1.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        '
        'TXT_DescriptionZoneEtude
        '
        resources.ApplyResources(Me.TXT_DescriptionZoneEtude, "TXT_DescriptionZoneEtude")
        Me.TXT_DescriptionZoneEtude.Name = "TXT_DescriptionZoneEtude"
        '
        'TXT_NomWpt
        '
        resources.ApplyResources(Me.TXT_NomWpt, "TXT_NomWpt")
        Me.TXT_NomWpt.Name = "TXT_NomWpt"
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'LabelFrmTitle
        '
        resources.ApplyResources(Me.LabelFrmTitle, "LabelFrmTitle")
        Me.LabelFrmTitle.Name = "LabelFrmTitle"
        '
        'PtcShowData
        '
        resources.ApplyResources(Me.PtcShowData, "PtcShowData")
        Me.PtcShowData.Name = "PtcShowData"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        '
        'label_WptNom
        '
        resources.ApplyResources(Me.label_WptNom, "label_WptNom")
        Me.label_WptNom.Name = "label_WptNom"
        '
        'Label_Description
        '
        resources.ApplyResources(Me.Label_Description, "Label_Description")
        Me.Label_Description.Name = "Label_Description"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnRetour
        '
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSuivant, "btnSuivant")
        Me.btnSuivant.Name = "btnSuivant"
        '
        'frmEntryWptDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Description)
        Me.Controls.Add(Me.label_WptNom)
        Me.Controls.Add(Me.PtcShowData)
        Me.Controls.Add(Me.LabelFrmTitle)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.TXT_NomWpt)
        Me.Controls.Add(Me.TXT_DescriptionZoneEtude)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.KeyPreview = True
        Me.Name = "frmEntryWptDescription"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TXT_DescriptionZoneEtude As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NomWpt As System.Windows.Forms.TextBox
    Friend WithEvents btnSuivant As DeviceApplication1.Button
    Friend WithEvents btnMenu As DeviceApplication1.Button
    Friend WithEvents btnRetour As DeviceApplication1.Button
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label
    Friend WithEvents PtcShowData As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents label_WptNom As System.Windows.Forms.Label
    Friend WithEvents Label_Description As System.Windows.Forms.Label
End Class
End Namespace
