Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListeEsp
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListeEsp))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.lstEsp = New System.Windows.Forms.ListBox
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.btnSuivant1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lstAlfaB
        '
        Me.lstAlfaB.Items.Add("A ")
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
        Me.lstAlfaB.Location = New System.Drawing.Point(184, 40)
        Me.lstAlfaB.Name = "lstAlfaB"
        Me.lstAlfaB.Size = New System.Drawing.Size(40, 142)
        Me.lstAlfaB.TabIndex = 83
        '
        'txtNom1
        '
        Me.txtNom1.Location = New System.Drawing.Point(8, 13)
        Me.txtNom1.Name = "txtNom1"
        Me.txtNom1.Size = New System.Drawing.Size(170, 21)
        Me.txtNom1.TabIndex = 85
        '
        'lstEsp
        '
        Me.lstEsp.Location = New System.Drawing.Point(8, 40)
        Me.lstEsp.Name = "lstEsp"
        Me.lstEsp.Size = New System.Drawing.Size(170, 142)
        Me.lstEsp.TabIndex = 87
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(3, 188)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(105, 75)
        Me.btnRetourMenu.TabIndex = 81
        '
        'btnSuivant1
        '
        Me.btnSuivant1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSuivant1.ForeColor = System.Drawing.Color.Coral
        Me.btnSuivant1.Image = CType(resources.GetObject("btnSuivant1.Image"), System.Drawing.Image)
        Me.btnSuivant1.Location = New System.Drawing.Point(119, 188)
        Me.btnSuivant1.Name = "btnSuivant1"
        Me.btnSuivant1.Size = New System.Drawing.Size(105, 75)
        Me.btnSuivant1.TabIndex = 75
        '
        'frmListeEsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lstEsp)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnSuivant1)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmListeEsp"
        Me.Text = "Ecofield Systems"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
End Namespace
