Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryGPS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.CtlLightGPSTrack = New CtlLightGPSTrack
        Me.btnRetour = New System.Windows.Forms.Button
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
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
        resources.ApplyResources(Me.LabelFrmTitle, "LabelFrmTitle")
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
        Me.Controls.Add(Me.lblSécurité)
        Me.Controls.Add(Me.btnDataShow)
        Me.Controls.Add(Me.LabelFrmTitle)
        Me.Controls.Add(Me.CtlLightGPSTrack)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblAltitude)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnSuivant)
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
        Me.Controls.Add(Me.PictureBox2)
        Me.MinimizeBox = False
        Me.Name = "frmEntryGPS"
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
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents lblAltitude As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnRetour As System.Windows.Forms.Button
    Friend WithEvents preci_cadre As System.Windows.Forms.Label
    Friend WithEvents CtlLightGPSTrack As CtlLightGPSTrack
    Friend WithEvents LabelFrmTitle As System.Windows.Forms.Label
    Friend WithEvents btnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSécurité As System.Windows.Forms.Label
End Class
End Namespace
