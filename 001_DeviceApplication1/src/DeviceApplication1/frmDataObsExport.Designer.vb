Namespace DeviceApplication1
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMenu = New Button
        Me.btnRetour = New Button
        Me.btnSauverXML = New Button
        Me.btnSauverkml = New Button
        Me.btnSauverGPX = New Button
        Me.btnSauverCSV = New Button
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Name = "btnRetour"
        '
        'btnSauverXML
        '
        resources.ApplyResources(Me.btnSauverXML, "btnSauverXML")
        Me.btnSauverXML.BackColor = System.Drawing.Color.White
        Me.btnSauverXML.Image = CType(resources.GetObject("btnSauverXML.Image"), System.Drawing.Image)
        Me.btnSauverXML.Name = "btnSauverXML"
        '
        'btnSauverkml
        '
        resources.ApplyResources(Me.btnSauverkml, "btnSauverkml")
        Me.btnSauverkml.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSauverkml.ForeColor = System.Drawing.Color.Coral
        Me.btnSauverkml.Image = CType(resources.GetObject("btnSauverkml.Image"), System.Drawing.Image)
        Me.btnSauverkml.Name = "btnSauverkml"
        '
        'btnSauverGPX
        '
        resources.ApplyResources(Me.btnSauverGPX, "btnSauverGPX")
        Me.btnSauverGPX.BackColor = System.Drawing.Color.White
        Me.btnSauverGPX.Image = CType(resources.GetObject("btnSauverGPX.Image"), System.Drawing.Image)
        Me.btnSauverGPX.Name = "btnSauverGPX"
        '
        'btnSauverCSV
        '
        resources.ApplyResources(Me.btnSauverCSV, "btnSauverCSV")
        Me.btnSauverCSV.BackColor = System.Drawing.Color.White
        Me.btnSauverCSV.Image = CType(resources.GetObject("btnSauverCSV.Image"), System.Drawing.Image)
        Me.btnSauverCSV.Name = "btnSauverCSV"
        '
        'frmDataObsExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSauverXML)
        Me.Controls.Add(Me.btnSauverkml)
        Me.Controls.Add(Me.btnSauverGPX)
        Me.Controls.Add(Me.btnSauverCSV)
        Me.Controls.Add(Me.PictureBox1)
        Me.MinimizeBox = False
        Me.Name = "frmDataObsExport"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSauverXML As Button
    Friend WithEvents btnSauverkml As Button
    Friend WithEvents btnSauverGPX As Button
    Friend WithEvents btnSauverCSV As Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMenu As Button
    Friend WithEvents btnRetour As Button

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
