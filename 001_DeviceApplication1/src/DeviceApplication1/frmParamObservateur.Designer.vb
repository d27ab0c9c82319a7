Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamObservateur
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamObservateur))
        Me.Clavier = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAjoutObs = New System.Windows.Forms.TextBox
        Me.lblAjouEsp = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.CmbObs1 = New System.Windows.Forms.ComboBox
        Me.CmbObs2 = New System.Windows.Forms.ComboBox
        Me.LabelObs1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.btnAddOneObs = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtAjoutObs
        '
        resources.ApplyResources(Me.txtAjoutObs, "txtAjoutObs")
        Me.txtAjoutObs.Name = "txtAjoutObs"
        '
        'lblAjouEsp
        '
        resources.ApplyResources(Me.lblAjouEsp, "lblAjouEsp")
        Me.lblAjouEsp.Name = "lblAjouEsp"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'CmbObs1
        '
        resources.ApplyResources(Me.CmbObs1, "CmbObs1")
        Me.CmbObs1.Name = "CmbObs1"
        '
        'CmbObs2
        '
        resources.ApplyResources(Me.CmbObs2, "CmbObs2")
        Me.CmbObs2.Name = "CmbObs2"
        '
        'LabelObs1
        '
        resources.ApplyResources(Me.LabelObs1, "LabelObs1")
        Me.LabelObs1.Name = "LabelObs1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Name = "PictureBox2"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        '
        'btnAddOneObs
        '
        resources.ApplyResources(Me.btnAddOneObs, "btnAddOneObs")
        Me.btnAddOneObs.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAddOneObs.ForeColor = System.Drawing.Color.Coral
        Me.btnAddOneObs.Image = CType(resources.GetObject("btnAddOneObs.Image"), System.Drawing.Image)
        Me.btnAddOneObs.Name = "btnAddOneObs"
        '
        'btnLoad
        '
        resources.ApplyResources(Me.btnLoad, "btnLoad")
        Me.btnLoad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoad.ForeColor = System.Drawing.Color.Coral
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.btnLoad.Name = "btnLoad"
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'frmParamObservateur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelObs1)
        Me.Controls.Add(Me.CmbObs2)
        Me.Controls.Add(Me.CmbObs1)
        Me.Controls.Add(Me.btnAddOneObs)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.txtAjoutObs)
        Me.Controls.Add(Me.lblAjouEsp)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmParamObservateur"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAddOneObs As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents txtAjoutObs As System.Windows.Forms.TextBox
    Friend WithEvents lblAjouEsp As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CmbObs1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbObs2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelObs1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
End Class
End Namespace
