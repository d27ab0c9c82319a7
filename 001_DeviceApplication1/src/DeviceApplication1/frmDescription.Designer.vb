Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescription
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDescription))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.TXT_DescriptionZoneEtude = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.btnSuivant = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TXT_DescriptionZoneEtude
        '
        Me.TXT_DescriptionZoneEtude.Location = New System.Drawing.Point(13, 64)
        Me.TXT_DescriptionZoneEtude.Multiline = True
        Me.TXT_DescriptionZoneEtude.Name = "TXT_DescriptionZoneEtude"
        Me.TXT_DescriptionZoneEtude.Size = New System.Drawing.Size(215, 108)
        Me.TXT_DescriptionZoneEtude.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(13, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 20)
        Me.Label1.Text = "Décrivez votre zone d'étude :"
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(3, 202)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(105, 63)
        Me.btnRetourMenu.TabIndex = 93
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(132, 202)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(105, 63)
        Me.btnSuivant.TabIndex = 91
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(212, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 21)
        Me.Label2.Text = "2/5"
        '
        'frmDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_DescriptionZoneEtude)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnSuivant)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDescription"
        Me.Text = "Description zone d'étude"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents btnSuivant As System.Windows.Forms.Button
    Friend WithEvents TXT_DescriptionZoneEtude As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
