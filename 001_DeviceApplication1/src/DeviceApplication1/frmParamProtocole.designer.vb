Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamProtocole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamProtocole))
        Me.LabelProtocole = New System.Windows.Forms.Label
        Me.CmbProt = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnLoad = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.Button
        Me.btnReturn = New System.Windows.Forms.Button
        Me.LabelProtSelected = New System.Windows.Forms.Label
        Me.LabelCurrentProtocol = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelProtocole
        '
        resources.ApplyResources(Me.LabelProtocole, "LabelProtocole")
        Me.LabelProtocole.Name = "LabelProtocole"
        '
        'CmbProt
        '
        resources.ApplyResources(Me.CmbProt, "CmbProt")
        Me.CmbProt.Name = "CmbProt"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnLoad
        '
        resources.ApplyResources(Me.btnLoad, "btnLoad")
        Me.btnLoad.Name = "btnLoad"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Name = "btnMenu"
        '
        'btnReturn
        '
        resources.ApplyResources(Me.btnReturn, "btnReturn")
        Me.btnReturn.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnReturn.ForeColor = System.Drawing.Color.Coral
        Me.btnReturn.Image = CType(resources.GetObject("btnReturn.Image"), System.Drawing.Image)
        Me.btnReturn.Name = "btnReturn"
        '
        'LabelProtSelected
        '
        resources.ApplyResources(Me.LabelProtSelected, "LabelProtSelected")
        Me.LabelProtSelected.Name = "LabelProtSelected"
        '
        'LabelCurrentProtocol
        '
        resources.ApplyResources(Me.LabelCurrentProtocol, "LabelCurrentProtocol")
        Me.LabelCurrentProtocol.Name = "LabelCurrentProtocol"
        '
        'frmParamProtocole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelCurrentProtocol)
        Me.Controls.Add(Me.LabelProtSelected)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.LabelProtocole)
        Me.Controls.Add(Me.CmbProt)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmParamProtocole"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelProtocole As System.Windows.Forms.Label
    Friend WithEvents CmbProt As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents LabelProtSelected As System.Windows.Forms.Label
    Friend WithEvents LabelCurrentProtocol As System.Windows.Forms.Label
End Class
End Namespace
