Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaxon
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxon))
        Me.lstListEsp = New System.Windows.Forms.ListBox
        Me.lblAjouEsp = New System.Windows.Forms.Label
        Me.txtAjouEsp = New System.Windows.Forms.TextBox
        Me.lblSupEsp = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtFilename = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRetour = New Button
        Me.btnBrowse = New Button
        Me.btOkSupEsp = New Button
        Me.btnOK = New Button
        Me.btnLoad = New Button
        Me.btnRetourMenu = New Button
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstListEsp
        '
        Me.lstListEsp.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lstListEsp.Location = New System.Drawing.Point(3, 66)
        Me.lstListEsp.Name = "lstListEsp"
        Me.lstListEsp.Size = New System.Drawing.Size(234, 62)
        Me.lstListEsp.TabIndex = 0
        '
        'lblAjouEsp
        '
        Me.lblAjouEsp.Location = New System.Drawing.Point(0, 146)
        Me.lblAjouEsp.Name = "lblAjouEsp"
        Me.lblAjouEsp.Size = New System.Drawing.Size(105, 23)
        Me.lblAjouEsp.Text = "Ajouter espèce :"
        '
        'txtAjouEsp
        '
        Me.txtAjouEsp.Location = New System.Drawing.Point(97, 148)
        Me.txtAjouEsp.Name = "txtAjouEsp"
        Me.txtAjouEsp.Size = New System.Drawing.Size(84, 21)
        Me.txtAjouEsp.TabIndex = 2
        '
        'lblSupEsp
        '
        Me.lblSupEsp.Location = New System.Drawing.Point(0, 181)
        Me.lblSupEsp.Name = "lblSupEsp"
        Me.lblSupEsp.Size = New System.Drawing.Size(193, 20)
        Me.lblSupEsp.Text = "Selectionner espèce à supprimer"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(3, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(122, 21)
        Me.txtFilename.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 22)
        Me.Label1.Text = "Importez ici votre liste d'espèces"
        '
        'btnRetour
        '
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Location = New System.Drawing.Point(3, 204)
        Me.btnRetour.Name = "btnRetour"
        Me.btnRetour.Size = New System.Drawing.Size(107, 61)
        Me.btnRetour.TabIndex = 88
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.ForeColor = System.Drawing.Color.Coral
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.Location = New System.Drawing.Point(128, 0)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(53, 36)
        Me.btnBrowse.TabIndex = 85
        '
        'btOkSupEsp
        '
        Me.btOkSupEsp.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btOkSupEsp.ForeColor = System.Drawing.Color.Coral
        Me.btOkSupEsp.Image = CType(resources.GetObject("btOkSupEsp.Image"), System.Drawing.Image)
        Me.btOkSupEsp.Location = New System.Drawing.Point(187, 165)
        Me.btOkSupEsp.Name = "btOkSupEsp"
        Me.btOkSupEsp.Size = New System.Drawing.Size(50, 36)
        Me.btOkSupEsp.TabIndex = 82
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.ForeColor = System.Drawing.Color.Coral
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(187, 134)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(50, 36)
        Me.btnOK.TabIndex = 81
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoad.ForeColor = System.Drawing.Color.Coral
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.btnLoad.Location = New System.Drawing.Point(180, 0)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(57, 36)
        Me.btnLoad.TabIndex = 78
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(128, 201)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(102, 64)
        Me.btnRetourMenu.TabIndex = 75
        '
        'frmTaxon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btOkSupEsp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblSupEsp)
        Me.Controls.Add(Me.txtAjouEsp)
        Me.Controls.Add(Me.lblAjouEsp)
        Me.Controls.Add(Me.lstListEsp)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmTaxon"
        Me.Text = "Taxonomie"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstListEsp As System.Windows.Forms.ListBox
    Friend WithEvents lblAjouEsp As System.Windows.Forms.Label
    Friend WithEvents txtAjouEsp As System.Windows.Forms.TextBox
    Friend WithEvents lblSupEsp As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnRetourMenu As Button
    Friend WithEvents btnLoad As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents btOkSupEsp As Button
    Friend WithEvents btnBrowse As Button
    Friend WithEvents btnRetour As Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource


End Class
End Namespace
