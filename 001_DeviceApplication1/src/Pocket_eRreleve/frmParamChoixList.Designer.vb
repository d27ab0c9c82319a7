Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamChoixList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamChoixList))
        Me.BtnParamSite = New System.Windows.Forms.Button
        Me.PtcParamTaxon = New System.Windows.Forms.PictureBox
        Me.Label_ParamTaxon = New System.Windows.Forms.Label
        Me.PtcParamSite = New System.Windows.Forms.PictureBox
        Me.Label_ParamSite = New System.Windows.Forms.Label
        Me.PtcParamObs = New System.Windows.Forms.PictureBox
        Me.Label_ParamObs = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PtcNavRetour = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'BtnParamSite
        '
        resources.ApplyResources(Me.BtnParamSite, "BtnParamSite")
        Me.BtnParamSite.Name = "BtnParamSite"
        '
        'PtcParamTaxon
        '
        resources.ApplyResources(Me.PtcParamTaxon, "PtcParamTaxon")
        Me.PtcParamTaxon.Name = "PtcParamTaxon"
        '
        'Label_ParamTaxon
        '
        resources.ApplyResources(Me.Label_ParamTaxon, "Label_ParamTaxon")
        Me.Label_ParamTaxon.BackColor = System.Drawing.Color.Black
        Me.Label_ParamTaxon.ForeColor = System.Drawing.Color.White
        Me.Label_ParamTaxon.Name = "Label_ParamTaxon"
        '
        'PtcParamSite
        '
        resources.ApplyResources(Me.PtcParamSite, "PtcParamSite")
        Me.PtcParamSite.Name = "PtcParamSite"
        '
        'Label_ParamSite
        '
        resources.ApplyResources(Me.Label_ParamSite, "Label_ParamSite")
        Me.Label_ParamSite.BackColor = System.Drawing.Color.Black
        Me.Label_ParamSite.ForeColor = System.Drawing.Color.White
        Me.Label_ParamSite.Name = "Label_ParamSite"
        '
        'PtcParamObs
        '
        resources.ApplyResources(Me.PtcParamObs, "PtcParamObs")
        Me.PtcParamObs.Name = "PtcParamObs"
        '
        'Label_ParamObs
        '
        resources.ApplyResources(Me.Label_ParamObs, "Label_ParamObs")
        Me.Label_ParamObs.BackColor = System.Drawing.Color.Black
        Me.Label_ParamObs.ForeColor = System.Drawing.Color.White
        Me.Label_ParamObs.Name = "Label_ParamObs"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'PtcNavRetour
        '
        resources.ApplyResources(Me.PtcNavRetour, "PtcNavRetour")
        Me.PtcNavRetour.Name = "PtcNavRetour"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'frmParamChoixList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PtcNavRetour)
        Me.Controls.Add(Me.PtcParamObs)
        Me.Controls.Add(Me.Label_ParamObs)
        Me.Controls.Add(Me.PtcParamSite)
        Me.Controls.Add(Me.Label_ParamSite)
        Me.Controls.Add(Me.PtcParamTaxon)
        Me.Controls.Add(Me.BtnParamSite)
        Me.Controls.Add(Me.Label_ParamTaxon)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "frmParamChoixList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnParamSite As System.Windows.Forms.Button
    Friend WithEvents PtcParamTaxon As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamTaxon As System.Windows.Forms.Label
    Friend WithEvents PtcParamSite As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamSite As System.Windows.Forms.Label
    Friend WithEvents PtcParamObs As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamObs As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PtcNavRetour As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
End Class
End Namespace
