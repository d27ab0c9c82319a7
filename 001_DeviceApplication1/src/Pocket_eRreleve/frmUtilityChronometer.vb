' A stopwatch screen whose five picture boxes act as Start, Stop, Continue, Reset and Save
' buttons, with captions drawn in French or English. Start stores TempsDeDepart and enables Timer,
' and each tick shows now minus that moment in lblChrono. Stop copies the elapsed time into
' TempsEcouleplus, and Continue moves TempsDeDepart back by that amount so counting resumes from
' it. Save writes one record through saveChronometer and stops the timer.
' FormMain.chronoFonctionnel is set True by Start and Continue, and False by Load, Stop, Reset and
' Save.
Namespace Pocket_eRreleve
Public Class frmUtilityChronometer

    Dim imageFond As System.Drawing.Image = My.Resources.Images.Resources.btn_chrono2
    Dim langue As String
    Dim textFont As New Font("Tahoma", 12, FontStyle.Regular)
    Dim textBrush As New SolidBrush(Color.Black)
    Dim pct As PictureBox
    Public heureDebut As Date
    Dim strCom As String

    ''' <summary>
    ''' Nothing gives DateTime.MinValue here and TimeSpan.Zero below, so a Save before any Start
    ''' writes an elapsed time of 00:00:00.
    ''' </summary>
    Public TempsDeDepart As DateTime = Nothing
    Public TempsDArrive As DateTime = Nothing
    Public TempsEcoule As TimeSpan = Nothing
    Public TempsEcouleplus As TimeSpan = Nothing
    ''' <summary>
    ''' Only Start and Continue change this, so it keeps its value through Stop and Reset.
    ''' </summary>
    Public lastClicked As String

    Private Sub frmUtilityChronometer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '========================
        'Chargement de l'écran chronomètre
        '========================
        PctStart.Image = imageFond
        PctStop.Image = imageFond
        PctContinue.Image = imageFond
        PctReset.Image = imageFond
        PctSave.Image = imageFond
        Me.lastClicked = "Null"
        ' The designer starts the timer; it runs only from Start or Continue.
        Me.Timer.Enabled = False

        Me.lblChrono.Text = "00:00:00"

        strCom = ""
        FormMain.chronoFonctionnel = False

        ' The language comes from the form's caption, and every other caption counts as English.
        If Me.Text = "Chronomètre" Then
            langue = "fr"
            TxtCom.Text = "Saisissez un commentaire ici"
        Else
            langue = "en"
            TxtCom.Text = "Put your comment here"
        End If

    End Sub

    ''' <summary>
    ''' One handler paints all five boxes. Each caption is placed from an estimate of 10 pixels per
    ''' character, not from a measured width. For example, "Start" on a tall screen starts at 100 -
    ''' 50/2 = 75, and "Sauvegarder" on a short screen starts at 70 - 110/2 = 15.
    ''' </summary>
    Private Sub PctStart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PctStart.Paint, PctStop.Paint, PctContinue.Paint, PctReset.Paint, PctSave.Paint
        Dim width As Integer
        Dim text As String = ""
        If Screen.PrimaryScreen.WorkingArea.Height < 321 Then
            width = 70
        Else
            width = 100
        End If

        ' pct is shared with the click handlers and the tick, so repainting a box also changes
        ' which box pct names.
        pct = sender

        If langue = "fr" Then
            Select Case pct.Name
                Case "PctStart"
                    text = "Démarrer"
                Case "PctStop"
                    text = "Arrêter"
                Case "PctContinue"
                    text = "Continuer"
                Case "PctReset"
                    text = "Annuler"
                Case "PctSave"
                    text = "Sauvegarder"
            End Select
            e.Graphics.DrawString(text, textFont, textBrush, width - ((10 * text.Length) / 2), 5)
        Else
            Select Case pct.Name
                Case "PctStart"
                    text = "Start"
                Case "PctStop"
                    text = "Stop"
                Case "PctContinue"
                    text = "Continue"
                Case "PctReset"
                    text = "Reset"
                Case "PctSave"
                    text = "Save"
            End Select
            e.Graphics.DrawString(text, textFont, textBrush, width - ((10 * text.Length) / 2), 5)
        End If

    End Sub


    Private Sub PctStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctStart.Click
        '========================
        'Lancement du chronomètre (valeur par défaut 00:00:00)
        '========================
        Me.Timer.Enabled = True
        TempsDeDepart = DateTime.Now

        ' The time of day is kept only as the start-time field of the saved record.
        heureDebut = Now.TimeOfDay.ToString

        pct = sender
        Me.lastClicked = "PctStart"
        FormMain.chronoFonctionnel = True

    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        '========================
        'Timer (avec la valeur indiquée dans les propriétés de l'écran chronomètre)
        '========================
        If pct.Name = "PctStart" Or pct.Name = "PctContinue" Or lastClicked = "PctStart" Or lastClicked = "PctContinue" Then
            TempsDArrive = DateTime.Now
            ' The elapsed time is always taken from the wall clock, so a late tick still shows the
            ' correct value.
            TempsEcoule = TempsDArrive.Subtract(TempsDeDepart)
            lblChrono.Text = TempsEcoule.ToString
        End If

    End Sub

    Private Sub PctStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctStop.Click
        '========================
        'arrêt du chronomètre (sauvegarde de la valeur)
        '========================
        TempsEcouleplus = TempsEcoule
        pct = sender
        lblChrono.Text = TempsEcoule.ToString()
        Me.Timer.Enabled = False
        FormMain.chronoFonctionnel = False
    End Sub

    Private Sub PctContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctContinue.Click
        '========================
        'Reprise du chronomètre (valeur antérieure)
        '========================
        If pct.Name <> "PctContinue" AndAlso Not Me.Timer.Enabled Then
            Me.Timer.Enabled = True
            TempsDeDepart = DateTime.Now - TempsEcouleplus
        End If

        pct = sender
        Me.lastClicked = "PctContinue"
        ' This flag is set even when the condition above left the timer untouched.
        FormMain.chronoFonctionnel = True

    End Sub

    Private Sub PctReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctReset.Click
        '========================
        'Remise à zéro chronomètre
        '========================
        pct = sender
        ' Only the display is zeroed. TempsEcoule and TempsEcouleplus keep their values, so a Save
        ' right after Reset still writes the old elapsed time.
        Me.Timer.Enabled = False
        lblChrono.Text = "00:00:00"
        FormMain.chronoFonctionnel = False

    End Sub


    Private Sub TxtCom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCom.TextChanged
        '========================
        'saisi du commentaire
        '========================
        strCom = TxtCom.Text
    End Sub

    Private Sub Clavier_Click_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        '========================
        'Affichage SIP Clavier
        '========================
        ClSIP.ChangeState()
        ' Only the placeholder text is cleared when the keyboard ends up shown; typed comments
        ' stay.
        If ClSIP.ipSIP.Enabled And (TxtCom.Text = "Saisissez un commentaire ici" Or TxtCom.Text = "Put your comment here") Then
            TxtCom.Text = ""
        End If
        ' Focus returns to the comment box so that keyboard input goes there.
        TxtCom.Focus()
    End Sub

    Private Sub BtnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetour.Click
        frmUtilityChoix.Show()
        ' Hiding the form leaves the timer enabled, so timing continues while another screen is
        ' shown.
        Me.Hide()

    End Sub
    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        FormMain.Show()
        Me.Hide()

    End Sub

    Private Sub PctSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctSave.Click
        saveChronometerData()
    End Sub

    Sub saveChronometerData()
        '=========================
        'Sauvegarde dans le fichier de sauvegarde
        '=========================
        Dim Resultat As String
        Dim DateAjd As Date
        Dim strData As String = ";"

        DateAjd = Now
        ' While the timer runs, the elapsed time is recomputed exactly instead of using the last
        ' tick's value.
        If Timer.Enabled Then
            TempsEcoule = DateTime.Now.Subtract(TempsDeDepart)
            TempsEcouleplus = TempsEcoule
        End If
        ' One record: date;start time;elapsed;comment. A semicolon in the comment adds a field.
        ' TempsEcoule equals the stopped value, and holds the running time when saved at exit.
        strData = DateAjd.ToShortDateString _
                    & ";" & heureDebut _
                    & ";" & TempsEcoule.ToString _
                    & ";" & strCom

        Resultat = saveChronometer(strData)

        ' saveChronometer signals failure with the string "error", and any other result counts as
        ' success.
        If Resultat = "error" Then
            MsgBox("erreur dans la creation du fichier", MsgBoxStyle.Critical, "Pocket eReleve")
        Else
            If langue = "fr" Then
                MsgBox("temps sauvegardé dans :" & vbCrLf & "/My Documents/NS-eReleve/chronometer.txt", MsgBoxStyle.OkOnly, "Pocket eReleve")
            Else
                MsgBox("Elapsed time saved in :" & vbCrLf & "/My Documents/NS-eReleve/chronometer.txt", MsgBoxStyle.OkOnly, "Pocket eReleve")
            End If

        End If
        ' The timer is stopped even when the write fails.
        Timer.Enabled = False
        FormMain.chronoFonctionnel = False
    End Sub

    Private Sub BtnRetourSaisie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        RetourSaisie()
        Me.Hide()
    End Sub
End Class
End Namespace
