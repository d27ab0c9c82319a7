Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChoixListe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChoixListe))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lblSupEsp = New System.Windows.Forms.Label()
        Me.txtAjouEsp = New System.Windows.Forms.TextBox()
        Me.lblAjouEsp = New System.Windows.Forms.Label()
        Me.lstSite = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btOkSupEsp = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(5, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(122, 21)
        Me.txtFilename.TabIndex = 90
        '
        'lblSupEsp
        '
        Me.lblSupEsp.Location = New System.Drawing.Point(2, 181)
        Me.lblSupEsp.Name = "lblSupEsp"
        Me.lblSupEsp.Size = New System.Drawing.Size(193, 20)
        Me.lblSupEsp.Text = "Selectionner site à supprimer"
        '
        'txtAjouEsp
        '
        Me.txtAjouEsp.Location = New System.Drawing.Point(86, 146)
        Me.txtAjouEsp.Name = "txtAjouEsp"
        Me.txtAjouEsp.Size = New System.Drawing.Size(84, 21)
        Me.txtAjouEsp.TabIndex = 89
        '
        'lblAjouEsp
        '
        Me.lblAjouEsp.Location = New System.Drawing.Point(2, 146)
        Me.lblAjouEsp.Name = "lblAjouEsp"
        Me.lblAjouEsp.Size = New System.Drawing.Size(105, 23)
        Me.lblAjouEsp.Text = "Ajouter site :"
        '
        'lstSite
        '
        Me.lstSite.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lstSite.Items.Add("Importez ici votre liste de sites")
        Me.lstSite.Location = New System.Drawing.Point(3, 42)
        Me.lstSite.Name = "lstSite"
        Me.lstSite.Size = New System.Drawing.Size(234, 77)
        Me.lstSite.TabIndex = 88
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button1.ForeColor = System.Drawing.Color.Coral
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 207)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 61)
        Me.Button1.TabIndex = 98
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.ForeColor = System.Drawing.Color.Coral
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.Location = New System.Drawing.Point(130, 0)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(53, 36)
        Me.btnBrowse.TabIndex = 95
        '
        'btOkSupEsp
        '
        Me.btOkSupEsp.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btOkSupEsp.ForeColor = System.Drawing.Color.Coral
        Me.btOkSupEsp.Image = CType(resources.GetObject("btOkSupEsp.Image"), System.Drawing.Image)
        Me.btOkSupEsp.Location = New System.Drawing.Point(182, 169)
        Me.btOkSupEsp.Name = "btOkSupEsp"
        Me.btOkSupEsp.Size = New System.Drawing.Size(50, 36)
        Me.btOkSupEsp.TabIndex = 94
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.ForeColor = System.Drawing.Color.Coral
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(182, 133)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(50, 36)
        Me.btnOK.TabIndex = 93
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoad.ForeColor = System.Drawing.Color.Coral
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.btnLoad.Location = New System.Drawing.Point(182, 0)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(57, 36)
        Me.btnLoad.TabIndex = 92
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(135, 207)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(102, 61)
        Me.btnMenu.TabIndex = 91
        '
        'frmChoixListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btOkSupEsp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblSupEsp)
        Me.Controls.Add(Me.txtAjouEsp)
        Me.Controls.Add(Me.lblAjouEsp)
        Me.Controls.Add(Me.lstSite)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmChoixListe"
        Me.Text = "Choix liste de sites"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btOkSupEsp As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents lblSupEsp As System.Windows.Forms.Label
    Friend WithEvents txtAjouEsp As System.Windows.Forms.TextBox
    Friend WithEvents lblAjouEsp As System.Windows.Forms.Label
    Friend WithEvents lstSite As System.Windows.Forms.ListBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
