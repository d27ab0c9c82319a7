Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChoixLocalisation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChoixLocalisation))
        Me.rb_SuiviSite = New System.Windows.Forms.RadioButton()
        Me.rb_ObserPonct = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.btnSuivant = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'rb_SuiviSite
        '
        Me.rb_SuiviSite.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_SuiviSite.Location = New System.Drawing.Point(15, 118)
        Me.rb_SuiviSite.Name = "rb_SuiviSite"
        Me.rb_SuiviSite.Size = New System.Drawing.Size(139, 48)
        Me.rb_SuiviSite.TabIndex = 0
        Me.rb_SuiviSite.TabStop = False
        Me.rb_SuiviSite.Text = "Suivi de site"
        '
        'rb_ObserPonct
        '
        Me.rb_ObserPonct.Checked = True
        Me.rb_ObserPonct.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_ObserPonct.Location = New System.Drawing.Point(15, 53)
        Me.rb_ObserPonct.Name = "rb_ObserPonct"
        Me.rb_ObserPonct.Size = New System.Drawing.Size(193, 48)
        Me.rb_ObserPonct.TabIndex = 1
        Me.rb_ObserPonct.Text = "Observation ponctuelle"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 28)
        Me.Label1.Text = "      TYPE D'OBSERVATION"
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(3, 200)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(104, 65)
        Me.btnMenu.TabIndex = 78
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(133, 200)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(104, 65)
        Me.btnSuivant.TabIndex = 79
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(212, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 21)
        Me.Label2.Text = "1/5"
        '
        'frmChoixLocalisation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.rb_ObserPonct)
        Me.Controls.Add(Me.rb_SuiviSite)
        Me.Name = "frmChoixLocalisation"
        Me.Text = "Choix type d'observation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rb_SuiviSite As System.Windows.Forms.RadioButton
    Friend WithEvents rb_ObserPonct As System.Windows.Forms.RadioButton
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
