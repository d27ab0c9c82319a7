Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataPictureTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataPictureTable))
        Me.dgGrid2 = New System.Windows.Forms.DataGrid
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.wOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PtcNavSuivant = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnShowCurrentImg = New System.Windows.Forms.Button
        Me.btnRetour = New Button
        Me.btnMenu = New Button
        Me.SuspendLayout()
        '
        'dgGrid2
        '
        Me.dgGrid2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.dgGrid2, "dgGrid2")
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
        'BtnShowCurrentImg
        '
        resources.ApplyResources(Me.BtnShowCurrentImg, "BtnShowCurrentImg")
        Me.BtnShowCurrentImg.Name = "BtnShowCurrentImg"
        '
        'btnRetour
        '
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Black
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnMenu, "btnMenu")
        Me.btnMenu.Name = "btnMenu"
        '
        'frmDataPictureTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnShowCurrentImg)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.PtcNavSuivant)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.dgGrid2)
        Me.Controls.Add(Me.PictureBox1)
        Me.MinimizeBox = False
        Me.Name = "frmDataPictureTable"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents wOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnMenu As Button
    Friend WithEvents PtcNavSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As Button
    Friend WithEvents BtnShowCurrentImg As System.Windows.Forms.Button
End Class
End Namespace
