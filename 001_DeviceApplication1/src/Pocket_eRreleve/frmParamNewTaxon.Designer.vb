Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamNewTaxon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamNewTaxon))
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.btnAjouterNouvoSite = New System.Windows.Forms.Button
        Me.Clavier = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Txt_taxonNameAff = New System.Windows.Forms.TextBox
        Me.Txt_taxonNameStok = New System.Windows.Forms.TextBox
        Me.Label_TaxonAff = New System.Windows.Forms.Label
        Me.Label_TaxonStock = New System.Windows.Forms.Label
        Me.btn_Copy = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BtnCancel.ForeColor = System.Drawing.Color.Coral
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.Name = "BtnCancel"
        '
        'btnAjouterNouvoSite
        '
        resources.ApplyResources(Me.btnAjouterNouvoSite, "btnAjouterNouvoSite")
        Me.btnAjouterNouvoSite.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAjouterNouvoSite.ForeColor = System.Drawing.Color.Coral
        Me.btnAjouterNouvoSite.Image = CType(resources.GetObject("btnAjouterNouvoSite.Image"), System.Drawing.Image)
        Me.btnAjouterNouvoSite.Name = "btnAjouterNouvoSite"
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'Txt_taxonNameAff
        '
        resources.ApplyResources(Me.Txt_taxonNameAff, "Txt_taxonNameAff")
        Me.Txt_taxonNameAff.Name = "Txt_taxonNameAff"
        '
        'Txt_taxonNameStok
        '
        resources.ApplyResources(Me.Txt_taxonNameStok, "Txt_taxonNameStok")
        Me.Txt_taxonNameStok.Name = "Txt_taxonNameStok"
        '
        'Label_TaxonAff
        '
        resources.ApplyResources(Me.Label_TaxonAff, "Label_TaxonAff")
        Me.Label_TaxonAff.Name = "Label_TaxonAff"
        '
        'Label_TaxonStock
        '
        resources.ApplyResources(Me.Label_TaxonStock, "Label_TaxonStock")
        Me.Label_TaxonStock.Name = "Label_TaxonStock"
        '
        'btn_Copy
        '
        resources.ApplyResources(Me.btn_Copy, "btn_Copy")
        Me.btn_Copy.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_Copy.ForeColor = System.Drawing.Color.Coral
        Me.btn_Copy.Image = CType(resources.GetObject("btn_Copy.Image"), System.Drawing.Image)
        Me.btn_Copy.Name = "btn_Copy"
        '
        'frmParamNewTaxon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btn_Copy)
        Me.Controls.Add(Me.Label_TaxonStock)
        Me.Controls.Add(Me.Label_TaxonAff)
        Me.Controls.Add(Me.Txt_taxonNameStok)
        Me.Controls.Add(Me.Txt_taxonNameAff)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.btnAjouterNouvoSite)
        Me.Name = "frmParamNewTaxon"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAjouterNouvoSite As System.Windows.Forms.Button
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt_taxonNameAff As System.Windows.Forms.TextBox
    Friend WithEvents Txt_taxonNameStok As System.Windows.Forms.TextBox
    Friend WithEvents Label_TaxonAff As System.Windows.Forms.Label
    Friend WithEvents Label_TaxonStock As System.Windows.Forms.Label
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
End Class
End Namespace
