Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaisie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaisie))
        Me.lblEsp = New System.Windows.Forms.Label()
        Me.dgGrid = New System.Windows.Forms.DataGrid()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txt_Valeur = New System.Windows.Forms.TextBox()
        Me.rb_IndAb = New System.Windows.Forms.RadioButton()
        Me.rb_nbreInd = New System.Windows.Forms.RadioButton()
        Me.cb_Indix = New System.Windows.Forms.ComboBox()
        Me.btn_Moins = New Button()
        Me.btn_Plus = New Button()
        Me.btnMenu = New Button()
        Me.btnSuivant = New Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblEsp
        '
        Me.lblEsp.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblEsp.Location = New System.Drawing.Point(0, 20)
        Me.lblEsp.Name = "lblEsp"
        Me.lblEsp.Size = New System.Drawing.Size(230, 20)
        '
        'dgGrid
        '
        Me.dgGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgGrid.Location = New System.Drawing.Point(0, 189)
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(17, 26)
        Me.dgGrid.TabIndex = 62
        Me.dgGrid.Visible = False
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblDate.Location = New System.Drawing.Point(3, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(186, 20)
        '
        'txt_Valeur
        '
        Me.txt_Valeur.Enabled = False
        Me.txt_Valeur.Location = New System.Drawing.Point(23, 91)
        Me.txt_Valeur.Name = "txt_Valeur"
        Me.txt_Valeur.Size = New System.Drawing.Size(100, 21)
        Me.txt_Valeur.TabIndex = 88
        Me.txt_Valeur.Text = "0"
        '
        'rb_IndAb
        '
        Me.rb_IndAb.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_IndAb.Location = New System.Drawing.Point(0, 154)
        Me.rb_IndAb.Name = "rb_IndAb"
        Me.rb_IndAb.Size = New System.Drawing.Size(145, 20)
        Me.rb_IndAb.TabIndex = 87
        Me.rb_IndAb.TabStop = False
        Me.rb_IndAb.Text = "Indice Abondance"
        '
        'rb_nbreInd
        '
        Me.rb_nbreInd.Checked = True
        Me.rb_nbreInd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_nbreInd.Location = New System.Drawing.Point(0, 65)
        Me.rb_nbreInd.Name = "rb_nbreInd"
        Me.rb_nbreInd.Size = New System.Drawing.Size(145, 20)
        Me.rb_nbreInd.TabIndex = 86
        Me.rb_nbreInd.Text = "Nombre Individu"
        '
        'cb_Indix
        '
        Me.cb_Indix.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.cb_Indix.Items.Add("5")
        Me.cb_Indix.Items.Add("4")
        Me.cb_Indix.Items.Add("3")
        Me.cb_Indix.Items.Add("2")
        Me.cb_Indix.Items.Add("1")
        Me.cb_Indix.Items.Add("+")
        Me.cb_Indix.Location = New System.Drawing.Point(139, 154)
        Me.cb_Indix.Name = "cb_Indix"
        Me.cb_Indix.Size = New System.Drawing.Size(84, 23)
        Me.cb_Indix.TabIndex = 91
        '
        'btn_Moins
        '
        Me.btn_Moins.BackColor = System.Drawing.Color.White
        Me.btn_Moins.Image = CType(resources.GetObject("btn_Moins.Image"), System.Drawing.Image)
        Me.btn_Moins.Location = New System.Drawing.Point(139, 91)
        Me.btn_Moins.Name = "btn_Moins"
        Me.btn_Moins.Size = New System.Drawing.Size(84, 57)
        Me.btn_Moins.TabIndex = 90
        '
        'btn_Plus
        '
        Me.btn_Plus.BackColor = System.Drawing.Color.White
        Me.btn_Plus.Image = CType(resources.GetObject("btn_Plus.Image"), System.Drawing.Image)
        Me.btn_Plus.Location = New System.Drawing.Point(139, 40)
        Me.btn_Plus.Name = "btn_Plus"
        Me.btn_Plus.Size = New System.Drawing.Size(84, 57)
        Me.btn_Plus.TabIndex = 89
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(3, 203)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(104, 65)
        Me.btnMenu.TabIndex = 75
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(122, 203)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(104, 65)
        Me.btnSuivant.TabIndex = 76
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(212, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 21)
        Me.Label1.Text = "4/5"
        '
        'frmSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_Indix)
        Me.Controls.Add(Me.btn_Moins)
        Me.Controls.Add(Me.btn_Plus)
        Me.Controls.Add(Me.txt_Valeur)
        Me.Controls.Add(Me.rb_IndAb)
        Me.Controls.Add(Me.rb_nbreInd)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.dgGrid)
        Me.Controls.Add(Me.lblEsp)
        Me.Controls.Add(Me.lblDate)
        Me.MinimizeBox = False
        Me.Name = "frmSaisie"
        Me.Text = "Terra Survey"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblEsp As System.Windows.Forms.Label
    Friend WithEvents dgGrid As System.Windows.Forms.DataGrid
    Friend WithEvents btnMenu As Button
    Friend WithEvents btnSuivant As Button
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btn_Moins As Button
    Friend WithEvents btn_Plus As Button
    Friend WithEvents txt_Valeur As System.Windows.Forms.TextBox
    Friend WithEvents rb_IndAb As System.Windows.Forms.RadioButton
    Friend WithEvents rb_nbreInd As System.Windows.Forms.RadioButton
    Friend WithEvents cb_Indix As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDateObs As System.Windows.Forms.Label
    Friend WithEvents lblNomEsp As System.Windows.Forms.Label
    Friend WithEvents lblIdObs As System.Windows.Forms.Label
    Friend WithEvents txtIdObs As System.Windows.Forms.TextBox
    Friend WithEvents DUp_IndAb As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DUp_NbInd As System.Windows.Forms.NumericUpDown
    Private mainMenu1 As System.Windows.Forms.MainMenu

End Class
End Namespace
