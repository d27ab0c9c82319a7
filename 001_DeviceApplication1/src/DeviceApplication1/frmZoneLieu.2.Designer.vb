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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZoneLieu))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lstSite = New System.Windows.Forms.ListBox()
        Me.btnRetourMenu = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSuivant = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(3, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(122, 21)
        Me.txtFilename.TabIndex = 88
        '
        'lstSite
        '
        Me.lstSite.Location = New System.Drawing.Point(3, 80)
        Me.lstSite.Name = "lstSite"
        Me.lstSite.Size = New System.Drawing.Size(234, 114)
        Me.lstSite.TabIndex = 89
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(3, 202)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(105, 63)
        Me.btnRetourMenu.TabIndex = 90
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoad.ForeColor = System.Drawing.Color.Coral
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.btnLoad.Location = New System.Drawing.Point(180, 3)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(57, 36)
        Me.btnLoad.TabIndex = 87
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.ForeColor = System.Drawing.Color.Coral
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.Location = New System.Drawing.Point(128, 3)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(53, 36)
        Me.btnBrowse.TabIndex = 86
        '
        'btnSuivant
        '
        Me.btnSuivant.BackColor = System.Drawing.Color.White
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(128, 202)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(105, 63)
        Me.btnSuivant.TabIndex = 76
        '
        'frmZoneLieu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.lstSite)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnSuivant)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmZoneLieu"
        Me.Text = "TorviLia"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
End Class
End Namespace
