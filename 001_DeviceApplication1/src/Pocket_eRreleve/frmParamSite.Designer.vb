Imports Button = DeviceApplication1.Button
Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamSite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamSite))
        Me.lblAjouEsp = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnAddSite = New Button
        Me.btnLoad = New Button
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.btnReturn = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'lblAjouEsp
        '
        resources.ApplyResources(Me.lblAjouEsp, "lblAjouEsp")
        Me.lblAjouEsp.Name = "lblAjouEsp"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'btnAddSite
        '
        Me.btnAddSite.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAddSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnAddSite.ForeColor = System.Drawing.Color.Coral
        Me.btnAddSite.Image = CType(resources.GetObject("btnAddSite.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnAddSite, "btnAddSite")
        Me.btnAddSite.Name = "btnAddSite"
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnLoad.ForeColor = System.Drawing.Color.Coral
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnLoad, "btnLoad")
        Me.btnLoad.Name = "btnLoad"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'btnReturn
        '
        resources.ApplyResources(Me.btnReturn, "btnReturn")
        Me.btnReturn.Name = "btnReturn"
        '
        'frmParamSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnAddSite)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.lblAjouEsp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmParamSite"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAddSite As Button
    Friend WithEvents btnLoad As Button
    Friend WithEvents lblAjouEsp As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnReturn As System.Windows.Forms.PictureBox
End Class
End Namespace
