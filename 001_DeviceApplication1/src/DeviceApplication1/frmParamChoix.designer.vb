Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamChoix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamChoix))
        Me.PtcParamDataList = New System.Windows.Forms.PictureBox()
        Me.Label_ParamDataList = New System.Windows.Forms.Label()
        Me.PtcParamProtocole = New System.Windows.Forms.PictureBox()
        Me.PtcParamGPS = New System.Windows.Forms.PictureBox()
        Me.Label_ParamGPS = New System.Windows.Forms.Label()
        Me.Label_ParamProtocol = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PtcParamDataList
        '
        resources.ApplyResources(Me.PtcParamDataList, "PtcParamDataList")
        Me.PtcParamDataList.Name = "PtcParamDataList"
        '
        'Label_ParamDataList
        '
        resources.ApplyResources(Me.Label_ParamDataList, "Label_ParamDataList")
        Me.Label_ParamDataList.BackColor = System.Drawing.Color.Black
        Me.Label_ParamDataList.ForeColor = System.Drawing.Color.White
        Me.Label_ParamDataList.Name = "Label_ParamDataList"
        '
        'PtcParamProtocole
        '
        resources.ApplyResources(Me.PtcParamProtocole, "PtcParamProtocole")
        Me.PtcParamProtocole.Name = "PtcParamProtocole"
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
        'Label_ParamProtocol
        '
        resources.ApplyResources(Me.Label_ParamProtocol, "Label_ParamProtocol")
        Me.Label_ParamProtocol.BackColor = System.Drawing.Color.Black
        Me.Label_ParamProtocol.ForeColor = System.Drawing.Color.White
        Me.Label_ParamProtocol.Name = "Label_ParamProtocol"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'btnMenu
        '
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Name = "btnMenu"
        '
        'frmParamChoix
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PtcParamDataList)
        Me.Controls.Add(Me.Label_ParamDataList)
        Me.Controls.Add(Me.PtcParamProtocole)
        Me.Controls.Add(Me.PtcParamGPS)
        Me.Controls.Add(Me.Label_ParamGPS)
        Me.Controls.Add(Me.Label_ParamProtocol)
        Me.Name = "frmParamChoix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PtcParamDataList As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamDataList As System.Windows.Forms.Label
    Friend WithEvents PtcParamProtocole As System.Windows.Forms.PictureBox
    Friend WithEvents PtcParamGPS As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ParamGPS As System.Windows.Forms.Label
    Friend WithEvents Label_ParamProtocol As System.Windows.Forms.Label
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
