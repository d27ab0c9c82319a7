Imports Microsoft.WindowsCE.Forms
Namespace DeviceApplication1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryProtocol))
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BtnMenu = New System.Windows.Forms.Button()
        Me.BtnSuivant = New System.Windows.Forms.Button()
        Me.BtnRetour = New System.Windows.Forms.Button()
        Me.CtlLightGPSTrack = New CtlLightGPSTrack()
        Me.Keyboard = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        '
        'SIP
        '
        '
        'BtnMenu
        '
        resources.ApplyResources(Me.BtnMenu, "BtnMenu")
        Me.BtnMenu.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BtnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnMenu.ForeColor = System.Drawing.Color.Coral
        Me.BtnMenu.Image = CType(resources.GetObject("BtnMenu.Image"), System.Drawing.Image)
        Me.BtnMenu.Name = "BtnMenu"
        '
        'BtnSuivant
        '
        resources.ApplyResources(Me.BtnSuivant, "BtnSuivant")
        Me.BtnSuivant.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BtnSuivant.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnSuivant.ForeColor = System.Drawing.Color.Coral
        Me.BtnSuivant.Image = CType(resources.GetObject("BtnSuivant.Image"), System.Drawing.Image)
        Me.BtnSuivant.Name = "BtnSuivant"
        '
        'BtnRetour
        '
        resources.ApplyResources(Me.BtnRetour, "BtnRetour")
        Me.BtnRetour.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BtnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnRetour.ForeColor = System.Drawing.Color.Coral
        Me.BtnRetour.Image = CType(resources.GetObject("BtnRetour.Image"), System.Drawing.Image)
        Me.BtnRetour.Name = "BtnRetour"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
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
        'frmEntryProtocol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.Keyboard)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.BtnMenu)
        Me.Controls.Add(Me.BtnSuivant)
        Me.Controls.Add(Me.BtnRetour)
        Me.Controls.Add(Me.PictureBox5)
        Me.Name = "frmEntryProtocol"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents BtnRetour As System.Windows.Forms.Button
    Friend WithEvents BtnSuivant As System.Windows.Forms.Button
    Friend WithEvents BtnMenu As System.Windows.Forms.Button
    Protected Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents Keyboard As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
End Class
End Namespace
