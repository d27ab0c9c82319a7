Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataObsTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataObsTable))
        Me.dgGrid2 = New System.Windows.Forms.DataGrid
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.wOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PtcNavSuivant = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMenu = New System.Windows.Forms.PictureBox
        Me.btnRetour = New System.Windows.Forms.PictureBox
        Me.BtnDeleteOneObs = New System.Windows.Forms.Button
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'dgGrid2
        '
        resources.ApplyResources(Me.dgGrid2, "dgGrid2")
        Me.dgGrid2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgGrid2.Name = "dgGrid2"
        '
        'wOpenFileDialog
        '
        Me.wOpenFileDialog.FileName = "wOpenFileDialog"
        '
        'PtcNavSuivant
        '
        resources.ApplyResources(Me.PtcNavSuivant, "PtcNavSuivant")
        Me.PtcNavSuivant.Name = "PtcNavSuivant"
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
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'BtnDeleteOneObs
        '
        resources.ApplyResources(Me.BtnDeleteOneObs, "BtnDeleteOneObs")
        Me.BtnDeleteOneObs.Name = "BtnDeleteOneObs"
        '
        'BtnDataShow
        '
        resources.ApplyResources(Me.BtnDataShow, "BtnDataShow")
        Me.BtnDataShow.Name = "BtnDataShow"
        '
        'frmDataObsTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.BtnDeleteOneObs)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.PtcNavSuivant)
        Me.Controls.Add(Me.dgGrid2)
        Me.Controls.Add(Me.PictureBox1)
        Me.MinimizeBox = False
        Me.Name = "frmDataObsTable"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents wOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PtcNavSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents BtnDeleteOneObs As System.Windows.Forms.Button
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
End Class
End Namespace
