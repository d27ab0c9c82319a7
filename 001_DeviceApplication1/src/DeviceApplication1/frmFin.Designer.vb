Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFin))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.btnNvLieu = New System.Windows.Forms.Button
        Me.btnNvEspèce = New System.Windows.Forms.Button
        Me.btnRetour = New System.Windows.Forms.Button
        Me.btnMenu = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        'TextBox1
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.Location = New System.Drawing.Point(6, 38)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(223, 29)
        Me.TextBox1.TabIndex = 76
        'Timer1
        Me.Timer1.Enabled = True
        'btnNvLieu
        Me.btnNvLieu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNvLieu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnNvLieu.ForeColor = System.Drawing.Color.Coral
        Me.btnNvLieu.Image = CType(resources.GetObject("btnNvLieu.Image"), System.Drawing.Image)
        Me.btnNvLieu.Location = New System.Drawing.Point(122, 113)
        Me.btnNvLieu.Name = "btnNvLieu"
        Me.btnNvLieu.Size = New System.Drawing.Size(110, 73)
        Me.btnNvLieu.TabIndex = 78
        'btnNvEspèce
        Me.btnNvEspèce.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNvEspèce.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnNvEspèce.ForeColor = System.Drawing.Color.Coral
        Me.btnNvEspèce.Image = CType(resources.GetObject("btnNvEspèce.Image"), System.Drawing.Image)
        Me.btnNvEspèce.Location = New System.Drawing.Point(6, 113)
        Me.btnNvEspèce.Name = "btnNvEspèce"
        Me.btnNvEspèce.Size = New System.Drawing.Size(110, 73)
        Me.btnNvEspèce.TabIndex = 77
        'btnRetour
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Location = New System.Drawing.Point(6, 203)
        Me.btnRetour.Name = "btnRetour"
        Me.btnRetour.Size = New System.Drawing.Size(107, 73)
        Me.btnRetour.TabIndex = 75
        'btnMenu
        Me.btnMenu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(122, 203)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(110, 73)
        Me.btnMenu.TabIndex = 74
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(212, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 21)
        Me.Label1.Text = "5/5"
        'frmFin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNvLieu)
        Me.Controls.Add(Me.btnNvEspèce)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnMenu)
        Me.MinimizeBox = False
        Me.Name = "frmFin"
        Me.Text = "Fin de la saisie"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnRetour As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnNvEspèce As System.Windows.Forms.Button
    Friend WithEvents btnNvLieu As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
