Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZoneLieu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZoneLieu))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.lstSite = New System.Windows.Forms.ListBox
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_Plus = New System.Windows.Forms.Button
        Me.btn_Moins = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'lstSite
        '
        Me.lstSite.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lstSite.Location = New System.Drawing.Point(3, 53)
        Me.lstSite.Name = "lstSite"
        Me.lstSite.Size = New System.Drawing.Size(172, 135)
        Me.lstSite.TabIndex = 89
        '
        'lstAlfaB
        '
        Me.lstAlfaB.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lstAlfaB.Items.Add("A")
        Me.lstAlfaB.Items.Add("B")
        Me.lstAlfaB.Items.Add("C")
        Me.lstAlfaB.Items.Add("D")
        Me.lstAlfaB.Items.Add("E")
        Me.lstAlfaB.Items.Add("F")
        Me.lstAlfaB.Items.Add("G")
        Me.lstAlfaB.Items.Add("H")
        Me.lstAlfaB.Items.Add("I")
        Me.lstAlfaB.Items.Add("J")
        Me.lstAlfaB.Items.Add("K")
        Me.lstAlfaB.Items.Add("L")
        Me.lstAlfaB.Items.Add("M")
        Me.lstAlfaB.Items.Add("N")
        Me.lstAlfaB.Items.Add("O")
        Me.lstAlfaB.Items.Add("P")
        Me.lstAlfaB.Items.Add("Q")
        Me.lstAlfaB.Items.Add("R")
        Me.lstAlfaB.Items.Add("S")
        Me.lstAlfaB.Items.Add("T")
        Me.lstAlfaB.Items.Add("U")
        Me.lstAlfaB.Items.Add("V")
        Me.lstAlfaB.Items.Add("W")
        Me.lstAlfaB.Items.Add("X")
        Me.lstAlfaB.Items.Add("Y")
        Me.lstAlfaB.Items.Add("Z")
        Me.lstAlfaB.Location = New System.Drawing.Point(192, 60)
        Me.lstAlfaB.Name = "lstAlfaB"
        Me.lstAlfaB.Size = New System.Drawing.Size(45, 114)
        Me.lstAlfaB.TabIndex = 91
        '
        'txtNom1
        '
        Me.txtNom1.Location = New System.Drawing.Point(3, 15)
        Me.txtNom1.Name = "txtNom1"
        Me.txtNom1.Size = New System.Drawing.Size(90, 21)
        Me.txtNom1.TabIndex = 93
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(212, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 21)
        Me.Label1.Text = "2/5"
        '
        'btn_Plus
        '
        Me.btn_Plus.BackColor = System.Drawing.Color.White
        Me.btn_Plus.Image = CType(resources.GetObject("btn_Plus.Image"), System.Drawing.Image)
        Me.btn_Plus.Location = New System.Drawing.Point(181, 156)
        Me.btn_Plus.Name = "btn_Plus"
        Me.btn_Plus.Size = New System.Drawing.Size(59, 39)
        Me.btn_Plus.TabIndex = 95
        '
        'btn_Moins
        '
        Me.btn_Moins.BackColor = System.Drawing.Color.White
        Me.btn_Moins.Image = CType(resources.GetObject("btn_Moins.Image"), System.Drawing.Image)
        Me.btn_Moins.Location = New System.Drawing.Point(181, 15)
        Me.btn_Moins.Name = "btn_Moins"
        Me.btn_Moins.Size = New System.Drawing.Size(59, 39)
        Me.btn_Moins.TabIndex = 94
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.Color.White
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        Me.btn_Annuler.Location = New System.Drawing.Point(99, 3)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(72, 44)
        Me.btn_Annuler.TabIndex = 92
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(3, 227)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(105, 51)
        Me.btnRetourMenu.TabIndex = 90
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(135, 227)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(105, 51)
        Me.btnSuivant.TabIndex = 76
        '
        'frmZoneLieu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.btn_Plus)
        Me.Controls.Add(Me.btn_Moins)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.lstSite)
        Me.Controls.Add(Me.btnSuivant)
        Me.MinimizeBox = False
        Me.Name = "frmZoneLieu"
        Me.Text = "Site d'observation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lstSite As System.Windows.Forms.ListBox
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Moins As System.Windows.Forms.Button
    Friend WithEvents btn_Plus As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Private mainMenu1 As System.Windows.Forms.MainMenu
End Class
End Namespace
