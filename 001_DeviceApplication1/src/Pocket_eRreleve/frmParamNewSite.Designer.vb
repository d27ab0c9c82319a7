Imports Button = DeviceApplication1.Button
Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamNewSite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamNewSite))
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblAltitude = New System.Windows.Forms.Label
        Me.lblPrecision = New System.Windows.Forms.Label
        Me.lblDop = New System.Windows.Forms.Label
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tb_NomSite = New System.Windows.Forms.TextBox
        Me.Clavier = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnCancel = New Button
        Me.btnAjouterNouvoSite = New Button
        Me.btnPos_GPS = New Button
        Me.SuspendLayout()
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblAltitude
        '
        resources.ApplyResources(Me.lblAltitude, "lblAltitude")
        Me.lblAltitude.Name = "lblAltitude"
        '
        'lblPrecision
        '
        resources.ApplyResources(Me.lblPrecision, "lblPrecision")
        Me.lblPrecision.Name = "lblPrecision"
        '
        'lblDop
        '
        resources.ApplyResources(Me.lblDop, "lblDop")
        Me.lblDop.Name = "lblDop"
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'tb_NomSite
        '
        resources.ApplyResources(Me.tb_NomSite, "tb_NomSite")
        Me.tb_NomSite.Name = "tb_NomSite"
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnCancel.ForeColor = System.Drawing.Color.Coral
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        '
        'btnAjouterNouvoSite
        '
        Me.btnAjouterNouvoSite.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAjouterNouvoSite.ForeColor = System.Drawing.Color.Coral
        Me.btnAjouterNouvoSite.Image = CType(resources.GetObject("btnAjouterNouvoSite.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnAjouterNouvoSite, "btnAjouterNouvoSite")
        Me.btnAjouterNouvoSite.Name = "btnAjouterNouvoSite"
        '
        'btnPos_GPS
        '
        Me.btnPos_GPS.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPos_GPS.ForeColor = System.Drawing.Color.Coral
        Me.btnPos_GPS.Image = CType(resources.GetObject("btnPos_GPS.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnPos_GPS, "btnPos_GPS")
        Me.btnPos_GPS.Name = "btnPos_GPS"
        Me.btnPos_GPS.TabStop = False
        '
        'frmParamNewSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.btnAjouterNouvoSite)
        Me.Controls.Add(Me.tb_NomSite)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAltitude)
        Me.Controls.Add(Me.lblPrecision)
        Me.Controls.Add(Me.btnPos_GPS)
        Me.Controls.Add(Me.lblDop)
        Me.Controls.Add(Me.lblLongitude)
        Me.Controls.Add(Me.lblLatitude)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmParamNewSite"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAltitude As System.Windows.Forms.Label
    Friend WithEvents lblPrecision As System.Windows.Forms.Label
    Friend WithEvents btnPos_GPS As Button
    Friend WithEvents lblDop As System.Windows.Forms.Label
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_NomSite As System.Windows.Forms.TextBox
    Friend WithEvents btnAjouterNouvoSite As Button
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As Button
End Class
End Namespace
