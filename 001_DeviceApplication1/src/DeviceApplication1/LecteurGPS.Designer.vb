Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LecteurGPS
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LecteurGPS))
    Me.LST_Ports = New System.Windows.Forms.ComboBox
    Me.SP_GPS = New System.IO.Ports.SerialPort(Me.components)
    Me.Label1 = New System.Windows.Forms.Label
    Me.TXT_Dop = New System.Windows.Forms.TextBox
    Me.TXT_Longitude = New System.Windows.Forms.TextBox
    Me.TXT_Latitude = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.LST_Trames = New System.Windows.Forms.ListBox
    Me.ProgressBar = New System.Windows.Forms.ProgressBar
    Me.Label5 = New System.Windows.Forms.Label
    Me.lblSécurité = New System.Windows.Forms.Label
    Me.TXT_Altitude = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.BOU_Fermer = New System.Windows.Forms.Button
    Me.BOU_Ouvrir = New System.Windows.Forms.Button
    Me.btnMenu3 = New System.Windows.Forms.Button
    Me.ListBox1 = New System.Windows.Forms.ListBox
    Me.lb_Track = New System.Windows.Forms.ListBox
    Me.SuspendLayout()
    '
    'LST_Ports
    '
    Me.LST_Ports.Items.Add("COM1")
    Me.LST_Ports.Items.Add("COM2")
    Me.LST_Ports.Items.Add("COM3")
    Me.LST_Ports.Items.Add("COM4")
    Me.LST_Ports.Items.Add("COM5")
    Me.LST_Ports.Items.Add("COM6")
    Me.LST_Ports.Items.Add("COM7")
    Me.LST_Ports.Items.Add("COM8")
    Me.LST_Ports.Items.Add("COM9")
    Me.LST_Ports.Location = New System.Drawing.Point(3, 16)
    Me.LST_Ports.Name = "LST_Ports"
    Me.LST_Ports.Size = New System.Drawing.Size(156, 22)
    Me.LST_Ports.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label1.Location = New System.Drawing.Point(0, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(58, 13)
    Me.Label1.Text = "Ports"
    '
    'TXT_Dop
    '
    Me.TXT_Dop.Location = New System.Drawing.Point(175, 171)
    Me.TXT_Dop.Name = "TXT_Dop"
    Me.TXT_Dop.Size = New System.Drawing.Size(48, 21)
    Me.TXT_Dop.TabIndex = 4
    '
    'TXT_Longitude
    '
    Me.TXT_Longitude.Location = New System.Drawing.Point(67, 81)
    Me.TXT_Longitude.Name = "TXT_Longitude"
    Me.TXT_Longitude.Size = New System.Drawing.Size(82, 21)
    Me.TXT_Longitude.TabIndex = 5
    '
    'TXT_Latitude
    '
    Me.TXT_Latitude.Location = New System.Drawing.Point(67, 51)
    Me.TXT_Latitude.Name = "TXT_Latitude"
    Me.TXT_Latitude.Size = New System.Drawing.Size(82, 21)
    Me.TXT_Latitude.TabIndex = 6
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label2.Location = New System.Drawing.Point(0, 52)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(61, 20)
    Me.Label2.Text = "Latitude"
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label3.Location = New System.Drawing.Point(0, 81)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(67, 20)
    Me.Label3.Text = "Longitude"
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label4.Location = New System.Drawing.Point(130, 171)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(39, 20)
    Me.Label4.Text = "DOP"
    '
    'LST_Trames
    '
    Me.LST_Trames.ForeColor = System.Drawing.SystemColors.InactiveBorder
    Me.LST_Trames.Location = New System.Drawing.Point(3, 135)
    Me.LST_Trames.Name = "LST_Trames"
    Me.LST_Trames.Size = New System.Drawing.Size(234, 30)
    Me.LST_Trames.TabIndex = 10
    '
    'ProgressBar
    '
    Me.ProgressBar.Location = New System.Drawing.Point(3, 194)
    Me.ProgressBar.Name = "ProgressBar"
    Me.ProgressBar.Size = New System.Drawing.Size(234, 20)
    '
    'Label5
    '
    Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label5.Location = New System.Drawing.Point(3, 171)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(121, 20)
    Me.Label5.Text = "Qualité du signal"
    '
    'lblSécurité
    '
    Me.lblSécurité.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
    Me.lblSécurité.Location = New System.Drawing.Point(165, 108)
    Me.lblSécurité.Name = "lblSécurité"
    Me.lblSécurité.Size = New System.Drawing.Size(72, 20)
    '
    'TXT_Altitude
    '
    Me.TXT_Altitude.Location = New System.Drawing.Point(67, 108)
    Me.TXT_Altitude.Name = "TXT_Altitude"
    Me.TXT_Altitude.Size = New System.Drawing.Size(82, 21)
    Me.TXT_Altitude.TabIndex = 94
    '
    'Label6
    '
    Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label6.Location = New System.Drawing.Point(0, 108)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(67, 20)
    Me.Label6.Text = "Altitude"
    '
    'BOU_Fermer
    '
    Me.BOU_Fermer.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.BOU_Fermer.ForeColor = System.Drawing.Color.Coral
    Me.BOU_Fermer.Image = CType(resources.GetObject("BOU_Fermer.Image"), System.Drawing.Image)
    Me.BOU_Fermer.Location = New System.Drawing.Point(165, 32)
    Me.BOU_Fermer.Name = "BOU_Fermer"
    Me.BOU_Fermer.Size = New System.Drawing.Size(72, 30)
    Me.BOU_Fermer.TabIndex = 86
    '
    'BOU_Ouvrir
    '
    Me.BOU_Ouvrir.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.BOU_Ouvrir.ForeColor = System.Drawing.Color.Coral
    Me.BOU_Ouvrir.Image = CType(resources.GetObject("BOU_Ouvrir.Image"), System.Drawing.Image)
    Me.BOU_Ouvrir.Location = New System.Drawing.Point(165, 0)
    Me.BOU_Ouvrir.Name = "BOU_Ouvrir"
    Me.BOU_Ouvrir.Size = New System.Drawing.Size(72, 36)
    Me.BOU_Ouvrir.TabIndex = 85
    '
    'btnMenu3
    '
    Me.btnMenu3.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.btnMenu3.ForeColor = System.Drawing.Color.Coral
    Me.btnMenu3.Image = CType(resources.GetObject("btnMenu3.Image"), System.Drawing.Image)
    Me.btnMenu3.Location = New System.Drawing.Point(67, 220)
    Me.btnMenu3.Name = "btnMenu3"
    Me.btnMenu3.Size = New System.Drawing.Size(109, 71)
    Me.btnMenu3.TabIndex = 78
    '
    'ListBox1
    '
    Me.ListBox1.Location = New System.Drawing.Point(6, 220)
    Me.ListBox1.Name = "ListBox1"
    Me.ListBox1.Size = New System.Drawing.Size(55, 30)
    Me.ListBox1.TabIndex = 102
    Me.ListBox1.Visible = False
    '
    'lb_Track
    '
    Me.lb_Track.Location = New System.Drawing.Point(114, 220)
    Me.lb_Track.Name = "lb_Track"
    Me.lb_Track.Size = New System.Drawing.Size(123, 58)
    Me.lb_Track.TabIndex = 111
    Me.lb_Track.Visible = False
    '
    'LecteurGPS
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.AutoScroll = True
    Me.ClientSize = New System.Drawing.Size(240, 294)
    Me.Controls.Add(Me.lb_Track)
    Me.Controls.Add(Me.ListBox1)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.TXT_Altitude)
    Me.Controls.Add(Me.BOU_Fermer)
    Me.Controls.Add(Me.BOU_Ouvrir)
    Me.Controls.Add(Me.lblSécurité)
    Me.Controls.Add(Me.btnMenu3)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.ProgressBar)
    Me.Controls.Add(Me.LST_Trames)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.TXT_Latitude)
    Me.Controls.Add(Me.TXT_Longitude)
    Me.Controls.Add(Me.TXT_Dop)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.LST_Ports)
    Me.MinimizeBox = False
    Me.Name = "LecteurGPS"
    Me.Text = "Communication GPS"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents LST_Ports As System.Windows.Forms.ComboBox
  Friend WithEvents SP_GPS As System.IO.Ports.SerialPort
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents TXT_Dop As System.Windows.Forms.TextBox
  Friend WithEvents TXT_Longitude As System.Windows.Forms.TextBox
  Friend WithEvents TXT_Latitude As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents LST_Trames As System.Windows.Forms.ListBox
  Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents btnMenu3 As System.Windows.Forms.Button
  Friend WithEvents lblSécurité As System.Windows.Forms.Label
  Friend WithEvents BOU_Ouvrir As System.Windows.Forms.Button
  Friend WithEvents BOU_Fermer As System.Windows.Forms.Button
  Friend WithEvents TXT_Altitude As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
  Friend WithEvents lb_Track As System.Windows.Forms.ListBox
End Class
End Namespace
