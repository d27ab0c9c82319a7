Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryChoixTaxon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntryChoixTaxon))
        Me.lstAlfaB = New System.Windows.Forms.ListBox
        Me.lstAlfaA = New System.Windows.Forms.ListBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnClass = New System.Windows.Forms.Button
        Me.BtnStart = New System.Windows.Forms.PictureBox
        Me.BtnDel = New System.Windows.Forms.PictureBox
        Me.txtNom1 = New System.Windows.Forms.TextBox
        Me.BtnDataShow = New System.Windows.Forms.PictureBox
        Me.btnRetour = New System.Windows.Forms.PictureBox
        Me.btnSuivant = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstAlfaB
        '
        Me.lstAlfaB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAlfaB.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.lstAlfaB.Items.Add(" N")
        Me.lstAlfaB.Items.Add(" O")
        Me.lstAlfaB.Items.Add(" P")
        Me.lstAlfaB.Items.Add(" Q")
        Me.lstAlfaB.Items.Add(" R")
        Me.lstAlfaB.Items.Add(" S")
        Me.lstAlfaB.Items.Add(" T")
        Me.lstAlfaB.Items.Add(" U")
        Me.lstAlfaB.Items.Add(" V")
        Me.lstAlfaB.Items.Add(" W")
        Me.lstAlfaB.Items.Add(" X")
        Me.lstAlfaB.Items.Add(" Y")
        Me.lstAlfaB.Items.Add(" Z")
        Me.lstAlfaB.Location = New System.Drawing.Point(208, 0)
        Me.lstAlfaB.Name = "lstAlfaB"
        Me.lstAlfaB.Size = New System.Drawing.Size(34, 324)
        Me.lstAlfaB.TabIndex = 111
        '
        'lstAlfaA
        '
        Me.lstAlfaA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAlfaA.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.lstAlfaA.Items.Add(" *")
        Me.lstAlfaA.Items.Add(" A")
        Me.lstAlfaA.Items.Add(" B")
        Me.lstAlfaA.Items.Add(" C")
        Me.lstAlfaA.Items.Add(" D")
        Me.lstAlfaA.Items.Add(" E")
        Me.lstAlfaA.Items.Add(" F")
        Me.lstAlfaA.Items.Add(" G")
        Me.lstAlfaA.Items.Add(" H")
        Me.lstAlfaA.Items.Add(" I")
        Me.lstAlfaA.Items.Add(" J")
        Me.lstAlfaA.Items.Add(" K")
        Me.lstAlfaA.Items.Add(" L")
        Me.lstAlfaA.Items.Add(" M")
        Me.lstAlfaA.Location = New System.Drawing.Point(0, 0)
        Me.lstAlfaA.Name = "lstAlfaA"
        Me.lstAlfaA.Size = New System.Drawing.Size(32, 324)
        Me.lstAlfaA.TabIndex = 110
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(31, 275)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(177, 45)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnClass)
        Me.Panel2.Controls.Add(Me.BtnStart)
        Me.Panel2.Controls.Add(Me.BtnDel)
        Me.Panel2.Controls.Add(Me.txtNom1)
        Me.Panel2.Location = New System.Drawing.Point(32, -4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(176, 48)
        '
        'BtnClass
        '
        Me.BtnClass.BackColor = System.Drawing.Color.White
        Me.BtnClass.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClass.ForeColor = System.Drawing.Color.Red
        Me.BtnClass.Location = New System.Drawing.Point(2, 6)
        Me.BtnClass.Name = "BtnClass"
        Me.BtnClass.Size = New System.Drawing.Size(75, 19)
        Me.BtnClass.TabIndex = 123
        '
        'BtnStart
        '
        Me.BtnStart.Image = CType(resources.GetObject("BtnStart.Image"), System.Drawing.Image)
        Me.BtnStart.Location = New System.Drawing.Point(124, 6)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(52, 38)
        Me.BtnStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'BtnDel
        '
        Me.BtnDel.Image = CType(resources.GetObject("BtnDel.Image"), System.Drawing.Image)
        Me.BtnDel.Location = New System.Drawing.Point(80, 6)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(39, 38)
        Me.BtnDel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtNom1
        '
        Me.txtNom1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNom1.Location = New System.Drawing.Point(2, 27)
        Me.txtNom1.Name = "txtNom1"
        Me.txtNom1.Size = New System.Drawing.Size(75, 19)
        Me.txtNom1.TabIndex = 118
        '
        'BtnDataShow
        '
        Me.BtnDataShow.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnDataShow.Image = CType(resources.GetObject("BtnDataShow.Image"), System.Drawing.Image)
        Me.BtnDataShow.Location = New System.Drawing.Point(97, 276)
        Me.BtnDataShow.Name = "BtnDataShow"
        Me.BtnDataShow.Size = New System.Drawing.Size(39, 38)
        Me.BtnDataShow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnRetour
        '
        Me.btnRetour.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRetour.Image = CType(resources.GetObject("btnRetour.Image"), System.Drawing.Image)
        Me.btnRetour.Location = New System.Drawing.Point(38, 277)
        Me.btnRetour.Name = "btnRetour"
        Me.btnRetour.Size = New System.Drawing.Size(39, 38)
        Me.btnRetour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnSuivant
        '
        Me.btnSuivant.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSuivant.Image = CType(resources.GetObject("btnSuivant.Image"), System.Drawing.Image)
        Me.btnSuivant.Location = New System.Drawing.Point(156, 277)
        Me.btnSuivant.Name = "btnSuivant"
        Me.btnSuivant.Size = New System.Drawing.Size(39, 38)
        Me.btnSuivant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(32, -4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 49)
        Me.Button1.TabIndex = 125
        Me.Button1.Text = "Button1"
        '
        'frmEntryChoixTaxon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.btnSuivant)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.BtnDataShow)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lstAlfaB)
        Me.Controls.Add(Me.lstAlfaA)
        Me.Controls.Add(Me.Button1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmEntryChoixTaxon"
        Me.Text = "Form2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstAlfaB As System.Windows.Forms.ListBox
    Friend WithEvents lstAlfaA As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtNom1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnDataShow As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents btnSuivant As System.Windows.Forms.PictureBox
    Friend WithEvents BtnDel As System.Windows.Forms.PictureBox
    Friend WithEvents BtnStart As System.Windows.Forms.PictureBox
    Friend WithEvents BtnClass As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
