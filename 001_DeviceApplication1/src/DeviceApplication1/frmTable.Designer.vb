Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTable))
        Me.dgGrid2 = New System.Windows.Forms.DataGrid
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.wOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.btnAffichGM = New System.Windows.Forms.Button
        Me.btnSauverkml = New Button
        Me.btnSupprimer = New System.Windows.Forms.Button
        Me.btnSauverXML = New System.Windows.Forms.Button
        Me.btnSauverCSV = New Button
        Me.btnRetourMenu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgGrid2
        '
        Me.dgGrid2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgGrid2.Location = New System.Drawing.Point(6, 3)
        Me.dgGrid2.Name = "dgGrid2"
        Me.dgGrid2.Size = New System.Drawing.Size(234, 115)
        Me.dgGrid2.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(60, 23)
        Me.TextBox1.TabIndex = 75
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(171, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(66, 23)
        Me.TextBox2.TabIndex = 80
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Visible = False
        '
        'wOpenFileDialog
        '
        Me.wOpenFileDialog.FileName = "wOpenFileDialog"
        '
        'btnAffichGM
        '
        Me.btnAffichGM.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAffichGM.ForeColor = System.Drawing.Color.Coral
        Me.btnAffichGM.Image = CType(resources.GetObject("btnAffichGM.Image"), System.Drawing.Image)
        Me.btnAffichGM.Location = New System.Drawing.Point(75, 189)
        Me.btnAffichGM.Name = "btnAffichGM"
        Me.btnAffichGM.Size = New System.Drawing.Size(80, 20)
        Me.btnAffichGM.TabIndex = 82
        '
        'btnSauverkml
        '
        Me.btnSauverkml.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSauverkml.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSauverkml.ForeColor = System.Drawing.Color.Coral
        Me.btnSauverkml.Image = CType(resources.GetObject("btnSauverkml.Image"), System.Drawing.Image)
        Me.btnSauverkml.Location = New System.Drawing.Point(75, 124)
        Me.btnSauverkml.Name = "btnSauverkml"
        Me.btnSauverkml.Size = New System.Drawing.Size(80, 70)
        Me.btnSauverkml.TabIndex = 79
        '
        'btnSupprimer
        '
        Me.btnSupprimer.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSupprimer.ForeColor = System.Drawing.Color.Coral
        Me.btnSupprimer.Image = CType(resources.GetObject("btnSupprimer.Image"), System.Drawing.Image)
        Me.btnSupprimer.Location = New System.Drawing.Point(122, 203)
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.Size = New System.Drawing.Size(102, 70)
        Me.btnSupprimer.TabIndex = 78
        '
        'btnSauverXML
        '
        Me.btnSauverXML.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSauverXML.ForeColor = System.Drawing.Color.Coral
        Me.btnSauverXML.Image = CType(resources.GetObject("btnSauverXML.Image"), System.Drawing.Image)
        Me.btnSauverXML.Location = New System.Drawing.Point(153, 124)
        Me.btnSauverXML.Name = "btnSauverXML"
        Me.btnSauverXML.Size = New System.Drawing.Size(71, 70)
        Me.btnSauverXML.TabIndex = 77
        '
        'btnSauverCSV
        '
        Me.btnSauverCSV.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSauverCSV.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSauverCSV.ForeColor = System.Drawing.Color.Coral
        Me.btnSauverCSV.Image = CType(resources.GetObject("btnSauverCSV.Image"), System.Drawing.Image)
        Me.btnSauverCSV.Location = New System.Drawing.Point(6, 124)
        Me.btnSauverCSV.Name = "btnSauverCSV"
        Me.btnSauverCSV.Size = New System.Drawing.Size(71, 70)
        Me.btnSauverCSV.TabIndex = 76
        '
        'btnRetourMenu
        '
        Me.btnRetourMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetourMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnRetourMenu.Image = CType(resources.GetObject("btnRetourMenu.Image"), System.Drawing.Image)
        Me.btnRetourMenu.Location = New System.Drawing.Point(6, 203)
        Me.btnRetourMenu.Name = "btnRetourMenu"
        Me.btnRetourMenu.Size = New System.Drawing.Size(102, 70)
        Me.btnRetourMenu.TabIndex = 74
        '
        'frmTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.btnAffichGM)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.btnSauverkml)
        Me.Controls.Add(Me.btnSupprimer)
        Me.Controls.Add(Me.btnSauverXML)
        Me.Controls.Add(Me.btnSauverCSV)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.dgGrid2)
        Me.MinimizeBox = False
        Me.Name = "frmTable"
        Me.Text = "Verdant Field Works"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents btnRetourMenu As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnSauverCSV As Button
    Friend WithEvents btnSauverXML As System.Windows.Forms.Button
    Friend WithEvents btnSupprimer As System.Windows.Forms.Button
    Friend WithEvents btnSauverkml As Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents wOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnAffichGM As System.Windows.Forms.Button
End Class
End Namespace
