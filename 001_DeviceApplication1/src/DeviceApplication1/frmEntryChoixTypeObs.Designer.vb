Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixTypeObs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixTypeObs))
        Me.rb_SuiviSite = New System.Windows.Forms.RadioButton
        Me.rb_ObserPonct = New System.Windows.Forms.RadioButton
        Me.LabelFrmTitle = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnDataShow = New System.Windows.Forms.PictureBox
        Me.CtlLightGPSTrack = New CtlLightGPSTrack
        Me.btnMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
        Me.rb_photo = New System.Windows.Forms.RadioButton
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
        resources.ApplyResources(Me.rb_ObserPonct, "rb_ObserPonct")
        Me.rb_ObserPonct.Checked = True
        Me.rb_ObserPonct.Name = "rb_ObserPonct"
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
        'btnDataShow
        '
        resources.ApplyResources(Me.btnDataShow, "btnDataShow")
        Me.btnDataShow.Name = "btnDataShow"
        '
        'CtlLightGPSTrack
        '
        resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
        Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Name = "btnMenu"
        '
        'btnSuivant
        '
        resources.ApplyResources(Me.btnSuivant, "btnSuivant")
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Name = "btnSuivant"
        '
        'rb_photo
        '
        resources.ApplyResources(Me.rb_photo, "rb_photo")
        Me.rb_photo.Name = "rb_photo"
        Me.rb_photo.TabStop = False
        '
        'frmEntryChoixTypeObs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.rb_photo)
        Me.Controls.Add(Me.btnDataShow)
        Me.Controls.Add(Me.LabelFrmTitle)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.rb_ObserPonct)
        Me.Controls.Add(Me.rb_SuiviSite)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "frmEntryChoixTypeObs"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rb_SuiviSite As System.Windows.Forms.RadioButton
    Friend WithEvents rb_ObserPonct As System.Windows.Forms.RadioButton
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents rb_photo As System.Windows.Forms.RadioButton
End Class
End Namespace
