Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataObsExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataObsExport))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.btnRetour2 = New System.Windows.Forms.PictureBox
        Me.Panel_BtnExports = New System.Windows.Forms.Panel
        Me.SuspendLayout()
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
        'btnRetour2
        '
        resources.ApplyResources(Me.btnRetour2, "btnRetour2")
        Me.btnRetour2.Name = "btnRetour2"
        '
        'Panel_BtnExports
        '
        resources.ApplyResources(Me.Panel_BtnExports, "Panel_BtnExports")
        Me.Panel_BtnExports.Name = "Panel_BtnExports"
        '
        'frmDataObsExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_BtnExports)
        Me.Controls.Add(Me.btnRetour2)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PictureBox1)
        Me.MinimizeBox = False
        Me.Name = "frmDataObsExport"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_BtnExports As System.Windows.Forms.Panel
End Class
End Namespace
