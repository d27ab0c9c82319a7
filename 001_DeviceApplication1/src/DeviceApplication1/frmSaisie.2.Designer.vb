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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaisie))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblDateObs = New System.Windows.Forms.Label
        Me.lblNomEsp = New System.Windows.Forms.Label
        Me.lblEsp = New System.Windows.Forms.Label
        Me.lblIdObs = New System.Windows.Forms.Label
        Me.txtIdObs = New System.Windows.Forms.TextBox
        Me.DUp_IndAb = New System.Windows.Forms.DomainUpDown
        Me.rb_IndAb = New System.Windows.Forms.RadioButton
        Me.rb_nbreInd = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DUp_NbInd = New System.Windows.Forms.NumericUpDown
        Me.dgGrid = New System.Windows.Forms.DataGrid
        Me.btnMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDateObs
        '
        Me.lblDateObs.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblDateObs.Location = New System.Drawing.Point(3, 0)
        Me.lblDateObs.Name = "lblDateObs"
        Me.lblDateObs.Size = New System.Drawing.Size(53, 20)
        Me.lblDateObs.Text = "Date :"
        '
        'lblNomEsp
        '
        Me.lblNomEsp.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomEsp.Location = New System.Drawing.Point(3, 20)
        Me.lblNomEsp.Name = "lblNomEsp"
        Me.lblNomEsp.Size = New System.Drawing.Size(107, 20)
        Me.lblNomEsp.Text = "Nom espèce :"
        '
        'lblEsp
        '
        Me.lblEsp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblEsp.Location = New System.Drawing.Point(6, 40)
        Me.lblEsp.Name = "lblEsp"
        Me.lblEsp.Size = New System.Drawing.Size(230, 20)
        '
        'lblIdObs
        '
        Me.lblIdObs.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblIdObs.Location = New System.Drawing.Point(6, 164)
        Me.lblIdObs.Name = "lblIdObs"
        Me.lblIdObs.Size = New System.Drawing.Size(107, 22)
        Me.lblIdObs.Text = "Observateur :"
        '
        'txtIdObs
        '
        Me.txtIdObs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtIdObs.Location = New System.Drawing.Point(116, 161)
        Me.txtIdObs.Name = "txtIdObs"
        Me.txtIdObs.Size = New System.Drawing.Size(120, 25)
        Me.txtIdObs.TabIndex = 31
        '
        'DUp_IndAb
        '
        Me.DUp_IndAb.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DUp_IndAb.Enabled = False
        Me.DUp_IndAb.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.DUp_IndAb.Items.Add("5")
        Me.DUp_IndAb.Items.Add("4")
        Me.DUp_IndAb.Items.Add("3")
        Me.DUp_IndAb.Items.Add("2")
        Me.DUp_IndAb.Items.Add("1")
        Me.DUp_IndAb.Items.Add("isolé")
        Me.DUp_IndAb.Location = New System.Drawing.Point(154, 51)
        Me.DUp_IndAb.Name = "DUp_IndAb"
        Me.DUp_IndAb.Size = New System.Drawing.Size(73, 24)
        Me.DUp_IndAb.TabIndex = 60
        '
        'rb_IndAb
        '
        Me.rb_IndAb.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_IndAb.Location = New System.Drawing.Point(3, 53)
        Me.rb_IndAb.Name = "rb_IndAb"
        Me.rb_IndAb.Size = New System.Drawing.Size(145, 20)
        Me.rb_IndAb.TabIndex = 1
        Me.rb_IndAb.Text = "Indice Abondance"
        '
        'rb_nbreInd
        '
        Me.rb_nbreInd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_nbreInd.Location = New System.Drawing.Point(3, 25)
        Me.rb_nbreInd.Name = "rb_nbreInd"
        Me.rb_nbreInd.Size = New System.Drawing.Size(145, 20)
        Me.rb_nbreInd.TabIndex = 0
        Me.rb_nbreInd.Text = "Nombre Individu"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DUp_NbInd)
        Me.Panel2.Controls.Add(Me.rb_IndAb)
        Me.Panel2.Controls.Add(Me.DUp_IndAb)
        Me.Panel2.Controls.Add(Me.rb_nbreInd)
        Me.Panel2.Location = New System.Drawing.Point(3, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(234, 78)
        '
        'DUp_NbInd
        '
        Me.DUp_NbInd.Enabled = False
        Me.DUp_NbInd.Location = New System.Drawing.Point(154, 23)
        Me.DUp_NbInd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.DUp_NbInd.Name = "DUp_NbInd"
        Me.DUp_NbInd.Size = New System.Drawing.Size(73, 22)
        Me.DUp_NbInd.TabIndex = 63
        '
        'dgGrid
        '
        Me.dgGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgGrid.Location = New System.Drawing.Point(0, 142)
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(17, 26)
        Me.dgGrid.TabIndex = 62
        Me.dgGrid.Visible = False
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
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblDate.Location = New System.Drawing.Point(54, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(186, 20)
        '
        'frmSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.dgGrid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtIdObs)
        Me.Controls.Add(Me.lblIdObs)
        Me.Controls.Add(Me.lblEsp)
        Me.Controls.Add(Me.lblNomEsp)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblDateObs)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmSaisie"
        Me.Text = "Contoso Ecology"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDateObs As System.Windows.Forms.Label
    Friend WithEvents lblNomEsp As System.Windows.Forms.Label
    Friend WithEvents lblIdObs As System.Windows.Forms.Label
    Friend WithEvents txtIdObs As System.Windows.Forms.TextBox
    Friend WithEvents DUp_IndAb As System.Windows.Forms.DomainUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DUp_NbInd As System.Windows.Forms.NumericUpDown
End Class
End Namespace
