Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnMenu = New System.Windows.Forms.Button
        Me.btnRetour = New Button
        Me.btnSauverXML = New System.Windows.Forms.Button
        Me.btnSauverkml = New System.Windows.Forms.Button
        Me.btnSauverGPX = New System.Windows.Forms.Button
        Me.btnSauverCSV = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(17, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 20)
        Me.Label1.Text = "    Exportez vos données en :"
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMenu.ForeColor = System.Drawing.Color.Coral
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(128, 197)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(87, 71)
        Me.btnMenu.TabIndex = 84
        '
        'btnRetour
        '
        Me.btnRetour.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnRetour.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRetour.ForeColor = System.Drawing.Color.Coral
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Location = New System.Drawing.Point(17, 197)
        Me.btnRetour.Name = "btnRetour"
        Me.btnRetour.Size = New System.Drawing.Size(87, 71)
        Me.btnRetour.TabIndex = 83
        '
        'btnSauverXML
        '
        Me.btnSauverXML.BackColor = System.Drawing.Color.White
        Me.btnSauverXML.Image = CType(resources.GetObject("btnSauverXML.Image"), System.Drawing.Image)
        Me.btnSauverXML.Location = New System.Drawing.Point(128, 32)
        Me.btnSauverXML.Name = "btnSauverXML"
        Me.btnSauverXML.Size = New System.Drawing.Size(87, 73)
        Me.btnSauverXML.TabIndex = 13
        '
        'btnSauverkml
        '
        Me.btnSauverkml.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSauverkml.ForeColor = System.Drawing.Color.Coral
        Me.btnSauverkml.Image = CType(resources.GetObject("btnSauverkml.Image"), System.Drawing.Image)
        Me.btnSauverkml.Location = New System.Drawing.Point(128, 111)
        Me.btnSauverkml.Name = "btnSauverkml"
        Me.btnSauverkml.Size = New System.Drawing.Size(87, 73)
        Me.btnSauverkml.TabIndex = 12
        '
        'btnSauverGPX
        '
        Me.btnSauverGPX.BackColor = System.Drawing.Color.White
        Me.btnSauverGPX.Image = CType(resources.GetObject("btnSauverGPX.Image"), System.Drawing.Image)
        Me.btnSauverGPX.Location = New System.Drawing.Point(17, 111)
        Me.btnSauverGPX.Name = "btnSauverGPX"
        Me.btnSauverGPX.Size = New System.Drawing.Size(87, 73)
        Me.btnSauverGPX.TabIndex = 11
        '
        'btnSauverCSV
        '
        Me.btnSauverCSV.BackColor = System.Drawing.Color.White
        Me.btnSauverCSV.Image = CType(resources.GetObject("btnSauverCSV.Image"), System.Drawing.Image)
        Me.btnSauverCSV.Location = New System.Drawing.Point(17, 32)
        Me.btnSauverCSV.Name = "btnSauverCSV"
        Me.btnSauverCSV.Size = New System.Drawing.Size(87, 73)
        Me.btnSauverCSV.TabIndex = 10
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSauverXML)
        Me.Controls.Add(Me.btnSauverkml)
        Me.Controls.Add(Me.btnSauverGPX)
        Me.Controls.Add(Me.btnSauverCSV)
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.Text = "Exportation des données"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSauverXML As System.Windows.Forms.Button
    Friend WithEvents btnSauverkml As System.Windows.Forms.Button
    Friend WithEvents btnSauverGPX As System.Windows.Forms.Button
    Friend WithEvents btnSauverCSV As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents btnRetour As Button
End Class
End Namespace
