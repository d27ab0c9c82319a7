Namespace DeviceApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.wOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PtcRubSaisie = New System.Windows.Forms.PictureBox
        Me.PtcRubDonnees = New System.Windows.Forms.PictureBox
        Me.PtcRubParametres = New System.Windows.Forms.PictureBox
        Me.PtcRubClose = New System.Windows.Forms.PictureBox
        Me.Label_RubSaisie = New System.Windows.Forms.Label
        Me.Label_RubData = New System.Windows.Forms.Label
        Me.Label_RubParam = New System.Windows.Forms.Label
        Me.PctUtilities = New System.Windows.Forms.PictureBox
        Me.Label_Utilities = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'wOpenFileDialog
        '
        Me.wOpenFileDialog.FileName = "wOpenFileDialog"
        resources.ApplyResources(Me.wOpenFileDialog, "wOpenFileDialog")
        '
        'PtcRubSaisie
        '
        resources.ApplyResources(Me.PtcRubSaisie, "PtcRubSaisie")
        Me.PtcRubSaisie.Name = "PtcRubSaisie"
        '
        'PtcRubDonnees
        '
        resources.ApplyResources(Me.PtcRubDonnees, "PtcRubDonnees")
        Me.PtcRubDonnees.Name = "PtcRubDonnees"
        '
        'PtcRubParametres
        '
        resources.ApplyResources(Me.PtcRubParametres, "PtcRubParametres")
        Me.PtcRubParametres.Name = "PtcRubParametres"
        '
        'PtcRubClose
        '
        resources.ApplyResources(Me.PtcRubClose, "PtcRubClose")
        Me.PtcRubClose.Name = "PtcRubClose"
        '
        'Label_RubSaisie
        '
        resources.ApplyResources(Me.Label_RubSaisie, "Label_RubSaisie")
        Me.Label_RubSaisie.BackColor = System.Drawing.Color.Black
        Me.Label_RubSaisie.ForeColor = System.Drawing.Color.White
        Me.Label_RubSaisie.Name = "Label_RubSaisie"
        '
        'Label_RubData
        '
        resources.ApplyResources(Me.Label_RubData, "Label_RubData")
        Me.Label_RubData.BackColor = System.Drawing.Color.Black
        Me.Label_RubData.ForeColor = System.Drawing.Color.White
        Me.Label_RubData.Name = "Label_RubData"
        '
        'Label_RubParam
        '
        resources.ApplyResources(Me.Label_RubParam, "Label_RubParam")
        Me.Label_RubParam.BackColor = System.Drawing.Color.Black
        Me.Label_RubParam.ForeColor = System.Drawing.Color.White
        Me.Label_RubParam.Name = "Label_RubParam"
        '
        'PctUtilities
        '
        resources.ApplyResources(Me.PctUtilities, "PctUtilities")
        Me.PctUtilities.Name = "PctUtilities"
        '
        'Label_Utilities
        '
        resources.ApplyResources(Me.Label_Utilities, "Label_Utilities")
        Me.Label_Utilities.BackColor = System.Drawing.Color.Black
        Me.Label_Utilities.ForeColor = System.Drawing.Color.White
        Me.Label_Utilities.Name = "Label_Utilities"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Black
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Utilities)
        Me.Controls.Add(Me.PctUtilities)
        Me.Controls.Add(Me.PtcRubClose)
        Me.Controls.Add(Me.PtcRubParametres)
        Me.Controls.Add(Me.PtcRubDonnees)
        Me.Controls.Add(Me.PtcRubSaisie)
        Me.Controls.Add(Me.Label_RubSaisie)
        Me.Controls.Add(Me.Label_RubData)
        Me.Controls.Add(Me.Label_RubParam)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormMain"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents wOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PtcRubSaisie As System.Windows.Forms.PictureBox
    Friend WithEvents PtcRubDonnees As System.Windows.Forms.PictureBox
    Friend WithEvents PtcRubParametres As System.Windows.Forms.PictureBox
    Friend WithEvents PtcRubClose As System.Windows.Forms.PictureBox
    Friend WithEvents Label_RubSaisie As System.Windows.Forms.Label
    Friend WithEvents Label_RubData As System.Windows.Forms.Label
    Friend WithEvents Label_RubParam As System.Windows.Forms.Label
    Friend WithEvents SP_GPS As System.IO.Ports.SerialPort
    Friend WithEvents LST_Ports As System.Windows.Forms.ComboBox
    Friend WithEvents PctUtilities As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Utilities As System.Windows.Forms.Label
End Class
End Namespace
