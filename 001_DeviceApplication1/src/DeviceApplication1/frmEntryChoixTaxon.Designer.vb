Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixTaxon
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixTaxon))
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.lstViewEsp = New System.Windows.Forms.ListView
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.CtlLightGPSTrack = New CtlLightGPSTrack
        Me.btnRetour = New DeviceApplication1.Button
        Me.btn_Menu = New DeviceApplication1.Button
        Me.btnSuivant1 = New DeviceApplication1.Button
        Me.btn_Annuler = New DeviceApplication1.Button
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.BtnPhoto = New DeviceApplication1.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.RdQuality1 = New System.Windows.Forms.RadioButton
        Me.RdQuality2 = New System.Windows.Forms.RadioButton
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
        'lstViewEsp
        '
        resources.ApplyResources(Me.lstViewEsp, "lstViewEsp")
        Me.lstViewEsp.FullRowSelect = True
        Me.lstViewEsp.Name = "lstViewEsp"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Name = "btnRetour"
        '
        'btn_Menu
        '
        resources.ApplyResources(Me.btn_Menu, "btn_Menu")
        Me.btn_Menu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_Menu.ForeColor = System.Drawing.Color.Coral
        Me.btn_Menu.Image = CType(resources.GetObject("btn_Menu.Image"), System.Drawing.Image)
        Me.btn_Menu.Name = "btn_Menu"
        '
        'btnSuivant1
        '
        resources.ApplyResources(Me.btnSuivant1, "btnSuivant1")
        Me.btnSuivant1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSuivant1.ForeColor = System.Drawing.Color.Coral
        Me.btnSuivant1.Image = CType(resources.GetObject("btnSuivant1.Image"), System.Drawing.Image)
        Me.btnSuivant1.Name = "btnSuivant1"
        '
        'btn_Annuler
        '
        resources.ApplyResources(Me.btn_Annuler, "btn_Annuler")
        Me.btn_Annuler.BackColor = System.Drawing.Color.White
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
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
        'BtnPhoto
        '
        resources.ApplyResources(Me.BtnPhoto, "BtnPhoto")
        Me.BtnPhoto.BackColor = System.Drawing.Color.White
        Me.BtnPhoto.Image = CType(resources.GetObject("BtnPhoto.Image"), System.Drawing.Image)
        Me.BtnPhoto.Name = "BtnPhoto"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'RdQuality1
        '
        resources.ApplyResources(Me.RdQuality1, "RdQuality1")
        Me.RdQuality1.Name = "RdQuality1"
        '
        'RdQuality2
        '
        resources.ApplyResources(Me.RdQuality2, "RdQuality2")
        Me.RdQuality2.Name = "RdQuality2"
        '
        'frmEntryChoixTaxon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.RdQuality2)
        Me.Controls.Add(Me.RdQuality1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPhoto)
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.lstViewEsp)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btn_Menu)
        Me.Controls.Add(Me.btnSuivant1)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.PictureBox2)
        Me.MinimizeBox = False
        Me.Name = "frmEntryChoixTaxon"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSuivant1 As DeviceApplication1.Button
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox
    Friend WithEvents btn_Annuler As DeviceApplication1.Button
    Friend WithEvents btn_Menu As DeviceApplication1.Button
    Friend WithEvents btnRetour As DeviceApplication1.Button
    Public WithEvents lstViewEsp As System.Windows.Forms.ListView
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnPhoto As DeviceApplication1.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RdQuality1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdQuality2 As System.Windows.Forms.RadioButton
End Class
End Namespace
