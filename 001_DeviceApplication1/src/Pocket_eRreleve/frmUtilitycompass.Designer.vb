Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtilitycompass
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtilitycompass))
        Me.Compass1 = New GeoFramework.Gui.Compass
        Me.SatelliteViewer1 = New GeoFramework.Gui.SatelliteViewer
        Me.BtnRetour = New System.Windows.Forms.PictureBox
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Compass1
        '
        resources.ApplyResources(Me.Compass1, "Compass1")
        Me.Compass1.Name = "Compass1"
        '
        'SatelliteViewer1
        '
        resources.ApplyResources(Me.SatelliteViewer1, "SatelliteViewer1")
        Me.SatelliteViewer1.Name = "SatelliteViewer1"
        '
        'BtnRetour
        '
        resources.ApplyResources(Me.BtnRetour, "BtnRetour")
        Me.BtnRetour.Name = "BtnRetour"
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'frmUtilitycompass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.BtnRetour)
        Me.Controls.Add(Me.SatelliteViewer1)
        Me.Controls.Add(Me.Compass1)
        Me.MinimizeBox = False
        Me.Name = "frmUtilitycompass"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Compass1 As GeoFramework.Gui.Compass
    Friend WithEvents SatelliteViewer1 As GeoFramework.Gui.SatelliteViewer
    Friend WithEvents BtnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox

End Class
End Namespace
