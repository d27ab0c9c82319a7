Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChoixParametre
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChoixParametre))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.rb_ListeSite = New System.Windows.Forms.RadioButton()
        Me.rb_Taxon = New System.Windows.Forms.RadioButton()
        Me.txtIdObs = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.btnSuivant = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rb_ListeSite
        '
        Me.rb_ListeSite.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_ListeSite.Location = New System.Drawing.Point(17, 57)
        Me.rb_ListeSite.Name = "rb_ListeSite"
        Me.rb_ListeSite.Size = New System.Drawing.Size(209, 48)
        Me.rb_ListeSite.TabIndex = 82
        Me.rb_ListeSite.Text = "Paramètrage liste de site"
        '
        'rb_Taxon
        '
        Me.rb_Taxon.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.rb_Taxon.Location = New System.Drawing.Point(17, 3)
        Me.rb_Taxon.Name = "rb_Taxon"
        Me.rb_Taxon.Size = New System.Drawing.Size(173, 48)
        Me.rb_Taxon.TabIndex = 80
        Me.rb_Taxon.Text = "Paramètrage Taxon"
        '
        'txtIdObs
        '
        Me.txtIdObs.Location = New System.Drawing.Point(17, 146)
        Me.txtIdObs.Multiline = True
        Me.txtIdObs.Name = "txtIdObs"
        Me.txtIdObs.Size = New System.Drawing.Size(191, 30)
        Me.txtIdObs.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(35, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 20)
        Me.Label1.Text = "Nom observateur"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(137, 182)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(100, 16)
        Me.ListBox1.TabIndex = 86
        Me.ListBox1.Visible = False
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(3, 196)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(104, 65)
        Me.btnMenu.TabIndex = 83
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(133, 196)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(104, 65)
        Me.btnSuivant.TabIndex = 84
        '
        'frmChoixParametre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtIdObs)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.rb_ListeSite)
        Me.Controls.Add(Me.rb_Taxon)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmChoixParametre"
        Me.Text = "Paramétrage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents rb_ListeSite As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Taxon As System.Windows.Forms.RadioButton
    Friend WithEvents txtIdObs As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
End Class
End Namespace
