Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamChoix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamChoix))
        Me.PtcParamGPS = New System.Windows.Forms.PictureBox
        Me.Label_ParamGPS = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.PtcParamObs = New System.Windows.Forms.PictureBox
        Me.Label_ParamObs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PtcParamGPS
        '
        resources.ApplyResources(Me.PtcParamGPS, "PtcParamGPS")
        Me.PtcParamGPS.Name = "PtcParamGPS"
        '
        'Label_ParamGPS
        '
        resources.ApplyResources(Me.Label_ParamGPS, "Label_ParamGPS")
        Me.Label_ParamGPS.BackColor = System.Drawing.Color.Black
        Me.Label_ParamGPS.ForeColor = System.Drawing.Color.White
        Me.Label_ParamGPS.Name = "Label_ParamGPS"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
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
        'frmParamChoix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.PtcParamObs)
        Me.Controls.Add(Me.Label_ParamObs)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PtcParamGPS)
        Me.Controls.Add(Me.Label_ParamGPS)
        Me.Name = "frmParamChoix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PtcParamGPS As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamGPS As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents PtcParamObs As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamObs As System.Windows.Forms.Label

End Class
End Namespace
