Imports Button = DeviceApplication1.Button
Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamTaxon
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamTaxon))
        Me.lblAjouEsp = New System.Windows.Forms.Label()
        Me.txtAjouEsp = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Clavier = New System.Windows.Forms.Button()
        Me.PtcNavRetour = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CtlRecapFile = New System.Windows.Forms.Label()
        Me.CtlRecapNbTax = New System.Windows.Forms.Label()
        Me.LabelNbTax = New System.Windows.Forms.Label()
        Me.LabelRecap = New System.Windows.Forms.Label()
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox()
        Me.btnBrowse = New Button()
        Me.btnOK = New Button()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAjouEsp
        '
        resources.ApplyResources(Me.lblAjouEsp, "lblAjouEsp")
        Me.lblAjouEsp.Name = "lblAjouEsp"
        '
        'txtAjouEsp
        '
        resources.ApplyResources(Me.txtAjouEsp, "txtAjouEsp")
        Me.txtAjouEsp.Name = "txtAjouEsp"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Clavier
        '
        resources.ApplyResources(Me.Clavier, "Clavier")
        Me.Clavier.Name = "Clavier"
        '
        'PtcNavRetour
        '
        resources.ApplyResources(Me.PtcNavRetour, "PtcNavRetour")
        Me.PtcNavRetour.Name = "PtcNavRetour"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Name = "PictureBox2"
        '
        'CtlRecapFile
        '
        resources.ApplyResources(Me.CtlRecapFile, "CtlRecapFile")
        Me.CtlRecapFile.Name = "CtlRecapFile"
        '
        'CtlRecapNbTax
        '
        resources.ApplyResources(Me.CtlRecapNbTax, "CtlRecapNbTax")
        Me.CtlRecapNbTax.Name = "CtlRecapNbTax"
        '
        'LabelNbTax
        '
        resources.ApplyResources(Me.LabelNbTax, "LabelNbTax")
        Me.LabelNbTax.Name = "LabelNbTax"
        '
        'LabelRecap
        '
        resources.ApplyResources(Me.LabelRecap, "LabelRecap")
        Me.LabelRecap.Name = "LabelRecap"
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnBrowse.ForeColor = System.Drawing.Color.Coral
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnOK.ForeColor = System.Drawing.Color.Coral
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'frmParamTaxon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.LabelRecap)
        Me.Controls.Add(Me.LabelNbTax)
        Me.Controls.Add(Me.CtlRecapNbTax)
        Me.Controls.Add(Me.CtlRecapFile)
        Me.Controls.Add(Me.PtcNavRetour)
        Me.Controls.Add(Me.Clavier)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtAjouEsp)
        Me.Controls.Add(Me.lblAjouEsp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.MinimizeBox = False
        Me.Name = "frmParamTaxon"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAjouEsp As System.Windows.Forms.Label
    Friend WithEvents txtAjouEsp As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOK As Button
    Friend WithEvents btnBrowse As Button
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Clavier As System.Windows.Forms.Button
    Friend WithEvents PtcNavRetour As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CtlRecapFile As System.Windows.Forms.Label
    Friend WithEvents CtlRecapNbTax As System.Windows.Forms.Label
    Friend WithEvents LabelNbTax As System.Windows.Forms.Label
    Friend WithEvents LabelRecap As System.Windows.Forms.Label
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox
End Class
End Namespace
