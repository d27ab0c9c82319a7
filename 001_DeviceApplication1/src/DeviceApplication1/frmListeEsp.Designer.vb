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
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListeEsp))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.lstEsp = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btn_Menu = New System.Windows.Forms.Button
        Me.btn_Moins = New System.Windows.Forms.Button
        Me.btn_Plus = New System.Windows.Forms.Button
        Me.btnSuivant1 = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        Me.lstAlfaB.Location = New System.Drawing.Point(187, 69)
        Me.lstAlfaB.Name = "lstAlfaB"
        Me.lstAlfaB.Size = New System.Drawing.Size(46, 170)
        Me.lstAlfaB.TabIndex = 83
        '
        'txtNom1
        '
        Me.txtNom1.Location = New System.Drawing.Point(3, 3)
        Me.txtNom1.Name = "txtNom1"
        Me.txtNom1.Size = New System.Drawing.Size(95, 21)
        Me.txtNom1.TabIndex = 85
        '
        'lstEsp
        '
        Me.lstEsp.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lstEsp.Location = New System.Drawing.Point(3, 66)
        Me.lstEsp.Name = "lstEsp"
        Me.lstEsp.Size = New System.Drawing.Size(178, 154)
        Me.lstEsp.TabIndex = 87
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(8, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 20)
        Me.Label1.Text = "liste des espèces :"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(212, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 21)
        Me.Label12.Text = "3/5"
        '
        'btn_Menu
        '
        Me.btn_Menu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_Menu.ForeColor = System.Drawing.Color.Coral
        Me.btn_Menu.Image = CType(resources.GetObject("btn_Menu.Image"), System.Drawing.Image)
        Me.btn_Menu.Location = New System.Drawing.Point(8, 231)
        Me.btn_Menu.Name = "btn_Menu"
        Me.btn_Menu.Size = New System.Drawing.Size(105, 51)
        Me.btn_Menu.TabIndex = 94
        '
        'btn_Moins
        '
        Me.btn_Moins.BackColor = System.Drawing.Color.White
        Me.btn_Moins.Image = CType(resources.GetObject("btn_Moins.Image"), System.Drawing.Image)
        Me.btn_Moins.Location = New System.Drawing.Point(174, 24)
        Me.btn_Moins.Name = "btn_Moins"
        Me.btn_Moins.Size = New System.Drawing.Size(30, 39)
        Me.btn_Moins.TabIndex = 91
        '
        'btn_Plus
        '
        Me.btn_Plus.BackColor = System.Drawing.Color.White
        Me.btn_Plus.Image = CType(resources.GetObject("btn_Plus.Image"), System.Drawing.Image)
        Me.btn_Plus.Location = New System.Drawing.Point(201, 24)
        Me.btn_Plus.Name = "btn_Plus"
        Me.btn_Plus.Size = New System.Drawing.Size(32, 39)
        Me.btn_Plus.TabIndex = 90
        '
        'btnSuivant1
        '
        Me.btnSuivant1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSuivant1.ForeColor = System.Drawing.Color.Coral
        Me.btnSuivant1.Image = CType(resources.GetObject("btnSuivant1.Image"), System.Drawing.Image)
        Me.btnSuivant1.Location = New System.Drawing.Point(132, 231)
        Me.btnSuivant1.Name = "btnSuivant1"
        Me.btnSuivant1.Size = New System.Drawing.Size(105, 51)
        Me.btnSuivant1.TabIndex = 75
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.Color.White
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        Me.btn_Annuler.Location = New System.Drawing.Point(104, 0)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(64, 40)
        Me.btn_Annuler.TabIndex = 88
        '
        'frmListeEsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.btn_Menu)
        Me.Controls.Add(Me.btn_Moins)
        Me.Controls.Add(Me.btn_Plus)
        Me.Controls.Add(Me.btnSuivant1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.lstEsp)
        Me.Controls.Add(Me.txtNom1)
        Me.Controls.Add(Me.lstAlfaB)
        Me.MinimizeBox = False
        Me.Name = "frmListeEsp"
        Me.Text = "Espèce observée"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSuivant1 As System.Windows.Forms.Button
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox
    Friend WithEvents lstEsp As System.Windows.Forms.ListBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btn_Plus As System.Windows.Forms.Button
    Friend WithEvents btn_Moins As System.Windows.Forms.Button
    Friend WithEvents btn_Menu As System.Windows.Forms.Button
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

End Class
End Namespace
