Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtilityTracks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtilityTracks))
        Me.chbBatteryIddle = New System.Windows.Forms.CheckBox
        Me.lb_Track = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Txt_TrackStatus = New System.Windows.Forms.TextBox
        Me.BtnSaveTrack = New System.Windows.Forms.Button
        Me.BtnClearTrack = New System.Windows.Forms.Button
        Me.BtnStopSaveTrack = New System.Windows.Forms.Button
        Me.btnRetour = New Button
        Me.btn_Menu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chbBatteryIddle
        '
        Me.chbBatteryIddle.Checked = True
        Me.chbBatteryIddle.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chbBatteryIddle, "chbBatteryIddle")
        Me.chbBatteryIddle.Name = "chbBatteryIddle"
        '
        'lb_Track
        '
        Me.lb_Track.AcceptsReturn = True
        resources.ApplyResources(Me.lb_Track, "lb_Track")
        Me.lb_Track.Name = "lb_Track"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'Txt_TrackStatus
        '
        resources.ApplyResources(Me.Txt_TrackStatus, "Txt_TrackStatus")
        Me.Txt_TrackStatus.Name = "Txt_TrackStatus"
        '
        'BtnSaveTrack
        '
        Me.BtnSaveTrack.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnSaveTrack.ForeColor = System.Drawing.Color.Black
        Me.BtnSaveTrack.Image = CType(resources.GetObject("BtnSaveTrack.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.BtnSaveTrack, "BtnSaveTrack")
        Me.BtnSaveTrack.Name = "BtnSaveTrack"
        '
        'BtnClearTrack
        '
        Me.BtnClearTrack.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnClearTrack.ForeColor = System.Drawing.Color.Black
        Me.BtnClearTrack.Image = CType(resources.GetObject("BtnClearTrack.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.BtnClearTrack, "BtnClearTrack")
        Me.BtnClearTrack.Name = "BtnClearTrack"
        '
        'BtnStopSaveTrack
        '
        Me.BtnStopSaveTrack.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnStopSaveTrack.ForeColor = System.Drawing.Color.Black
        Me.BtnStopSaveTrack.Image = CType(resources.GetObject("BtnStopSaveTrack.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.BtnStopSaveTrack, "BtnStopSaveTrack")
        Me.BtnStopSaveTrack.Name = "BtnStopSaveTrack"
        '
        'btnRetour
        '
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Black
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btn_Menu
        '
        Me.btn_Menu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_Menu.ForeColor = System.Drawing.Color.Black
        Me.btn_Menu.Image = CType(resources.GetObject("btn_Menu.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_Menu, "btn_Menu")
        Me.btn_Menu.Name = "btn_Menu"
        '
        'frmUtilityTracks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.chbBatteryIddle)
        Me.Controls.Add(Me.BtnSaveTrack)
        Me.Controls.Add(Me.BtnClearTrack)
        Me.Controls.Add(Me.BtnStopSaveTrack)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btn_Menu)
        Me.Controls.Add(Me.lb_Track)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Txt_TrackStatus)
        Me.Name = "frmUtilityTracks"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chbBatteryIddle As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSaveTrack As System.Windows.Forms.Button
    Friend WithEvents BtnClearTrack As System.Windows.Forms.Button
    Friend WithEvents BtnStopSaveTrack As System.Windows.Forms.Button
    Friend WithEvents btnRetour As Button
    Friend WithEvents btn_Menu As System.Windows.Forms.Button
    Friend WithEvents lb_Track As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt_TrackStatus As System.Windows.Forms.TextBox
End Class
End Namespace
