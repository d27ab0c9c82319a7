Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtilityChronometer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtilityChronometer))
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox
        Me.BtnRetour = New System.Windows.Forms.PictureBox
        Me.PctStart = New System.Windows.Forms.PictureBox
        Me.PctStop = New System.Windows.Forms.PictureBox
        Me.PctSave = New System.Windows.Forms.PictureBox
        Me.lblChrono = New System.Windows.Forms.Label
        Me.PctContinue = New System.Windows.Forms.PictureBox
        Me.PctReset = New System.Windows.Forms.PictureBox
        Me.Timer = New System.Windows.Forms.Timer
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TxtCom = New System.Windows.Forms.TextBox
        Me.Clavier = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'BtnRetour
        '
        resources.ApplyResources(Me.BtnRetour, "BtnRetour")
        Me.BtnRetour.Name = "BtnRetour"
        '
        'PctStart
        '
        resources.ApplyResources(Me.PctStart, "PctStart")
        Me.PctStart.Name = "PctStart"
        '
        'PctStop
        '
        resources.ApplyResources(Me.PctStop, "PctStop")
        Me.PctStop.Name = "PctStop"
        '
        'PctSave
        '
        resources.ApplyResources(Me.PctSave, "PctSave")
        Me.PctSave.Name = "PctSave"
        '
        'lblChrono
        '
        resources.ApplyResources(Me.lblChrono, "lblChrono")
        Me.lblChrono.Name = "lblChrono"
        '
        'PctContinue
        '
        resources.ApplyResources(Me.PctContinue, "PctContinue")
        Me.PctContinue.Name = "PctContinue"
        '
        'PctReset
        '
        resources.ApplyResources(Me.PctReset, "PctReset")
        Me.PctReset.Name = "PctReset"
        '
        'Timer
        '
        Me.Timer.Enabled = True
        Me.Timer.Interval = 1000
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'TxtCom
        '
        resources.ApplyResources(Me.TxtCom, "TxtCom")
        Me.TxtCom.Name = "TxtCom"
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Name = "PictureBox2"
        '
        'BtnDataShow
        '
        resources.ApplyResources(Me.BtnDataShow, "BtnDataShow")
        Me.BtnDataShow.Name = "BtnDataShow"
        '
        'frmUtilityChronometer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.TxtCom)
        Me.Controls.Add(Me.PctSave)
        Me.Controls.Add(Me.PctReset)
        Me.Controls.Add(Me.PctContinue)
        Me.Controls.Add(Me.PctStop)
        Me.Controls.Add(Me.PctStart)
        Me.Controls.Add(Me.BtnRetour)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblChrono)
        Me.Name = "frmUtilityChronometer"
        Me.Tag = ""
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox
    Friend WithEvents BtnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents PctStart As System.Windows.Forms.PictureBox
    Friend WithEvents PctStop As System.Windows.Forms.PictureBox
    Friend WithEvents PctSave As System.Windows.Forms.PictureBox
    Friend WithEvents lblChrono As System.Windows.Forms.Label
    Friend WithEvents PctContinue As System.Windows.Forms.PictureBox
    Friend WithEvents PctReset As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtCom As System.Windows.Forms.TextBox
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
End Class
End Namespace
