Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixProtocol
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixProtocol))
    Me.lbl_Title = New System.Windows.Forms.Label
    Me.PictureBox5 = New System.Windows.Forms.PictureBox
    Me.btnMenu = New System.Windows.Forms.PictureBox
    Me.btnSuivant = New System.Windows.Forms.PictureBox
    Me.btnDataShow = New System.Windows.Forms.PictureBox
    Me.panel_PrListe = New System.Windows.Forms.Panel
    Me.CtlLightGPSTrack = New Pocket_eRreleve.CtlLightGPSTrack
    Me.SuspendLayout()
    '
    'lbl_Title
    '
    resources.ApplyResources(Me.lbl_Title, "lbl_Title")
    Me.lbl_Title.BackColor = System.Drawing.Color.Black
    Me.lbl_Title.ForeColor = System.Drawing.Color.White
    Me.lbl_Title.Name = "lbl_Title"
    '
    'PictureBox5
    '
    resources.ApplyResources(Me.PictureBox5, "PictureBox5")
    Me.PictureBox5.Name = "PictureBox5"
    '
    'btnMenu
    '
    resources.ApplyResources(Me.btnMenu, "btnMenu")
    Me.btnMenu.Name = "btnMenu"
    '
    'btnSuivant
    '
    resources.ApplyResources(Me.btnSuivant, "btnSuivant")
    Me.btnSuivant.Name = "btnSuivant"
    '
    'btnDataShow
    '
    resources.ApplyResources(Me.btnDataShow, "btnDataShow")
    Me.btnDataShow.Name = "btnDataShow"
    '
    'panel_PrListe
    '
    resources.ApplyResources(Me.panel_PrListe, "panel_PrListe")
    Me.panel_PrListe.Name = "panel_PrListe"
    '
    'CtlLightGPSTrack
    '
    resources.ApplyResources(Me.CtlLightGPSTrack, "CtlLightGPSTrack")
    Me.CtlLightGPSTrack.Name = "CtlLightGPSTrack"
    '
    'frmEntryChoixProtocol
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    resources.ApplyResources(Me, "$this")
    Me.ControlBox = False
    Me.Controls.Add(Me.panel_PrListe)
    Me.Controls.Add(Me.btnMenu)
    Me.Controls.Add(Me.btnSuivant)
    Me.Controls.Add(Me.btnDataShow)
    Me.Controls.Add(Me.PictureBox5)
    Me.Controls.Add(Me.lbl_Title)
    Me.KeyPreview = True
    Me.Name = "frmEntryChoixProtocol"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lbl_Title As System.Windows.Forms.Label
  Protected Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
  Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
  Friend WithEvents btnSuivant As System.Windows.Forms.PictureBox
  Friend WithEvents btnDataShow As System.Windows.Forms.PictureBox
  Friend WithEvents CtlLightGPSTrack As Pocket_eRreleve.CtlLightGPSTrack
  Friend WithEvents panel_PrListe As System.Windows.Forms.Panel
End Class
End Namespace
