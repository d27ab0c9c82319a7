' Serves as the end screen of the data-entry flow. Its buttons open forms to enter a new place or
' a new species, or hide this form to go back to data entry or the main menu. On each timer tick
' it reads the device battery through a native call and shows the charge in TextBox1. The box gets
' darker and blinks as charge drops, and beeps below 5 percent.
Namespace DeviceApplication1
Public Class frmFin

    Private Const ACLineStatus_Offline As Integer = 0
    Private Const ACLineStatus_Online As Integer = 1
    Private Const ACLineStatus_UnknownStatus As Integer = 255

    Private Const BatteryFlag_Hide As Integer = 1
    Private Const BatteryFlag_Low As Integer = 2
    Private Const BatteryFlag_Critical As Integer = 4
    Private Const BatteryFlag_Charging As Integer = 8
    Private Const BatteryFlag_NoSystemBattery As Integer = 128
    Private Const BatteryFlag_UnknowStatus As Integer = 255

    ''' <summary>
    ''' This structure is passed ByRef to the native call, so field order and sizes must match the
    ''' native power status layout; reordering fields would misread the values.
    ''' </summary>
    Private Structure SYSTEM_POWER_STATUS_EX
        Public BackupBatteryLifePercent As Byte
        Public ACLineStatus As Byte
        Public BatteryLifePercent As Byte
        Public Reserved1 As Byte
        Public BatteryLifeTime As Int32
        Public BatteryFullLifeTime As Int32
        Public Reserved2 As Byte
        Public Reserved3 As Byte
        Public BackupBatteryLifeTime As Int32
        Public BackupBatteryFullLifeTime As Int32
    End Structure

    Private Declare Function GetSystemPowerStatusEx Lib "Coredll.dll" (ByRef pstatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As Boolean


    ''' <summary>
    ''' The form that opens depends on which radio button is checked on frmChoixLocalisation; if
    ''' neither is checked, nothing opens.
    ''' </summary>
    Private Sub btnNvLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvLieu.Click
        If frmChoixLocalisation.rb_ObserPonct.Checked = True Then
            frmLocalisation.Show()
        End If
        If frmChoixLocalisation.rb_SuiviSite.Checked = True Then
            frmZoneLieu.Show()
        End If
    End Sub

    Private Sub btnNvEspèce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvEspèce.Click
        frmListeEsp.Show()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim pstatus As SYSTEM_POWER_STATUS_EX
        If GetSystemPowerStatusEx(pstatus, True) Then
            TextBox1.Text = "Niveau de batterie = " & pstatus.BatteryLifePercent & "%"
        End If
        ' For example, 40 gives light gray, while 10 gives dark gray and flips Visible on every
        ' tick, so the box blinks at the timer interval.
        Select Case pstatus.BatteryLifePercent
            Case Is > 15
                TextBox1.BackColor = Color.LightGray
            Case 5 To 15
                TextBox1.BackColor = Color.DarkGray
                TextBox1.Visible = Not (TextBox1.Visible)
            Case Is < 5
                TextBox1.BackColor = Color.Gray
                TextBox1.Visible = Not (TextBox1.Visible)
                Beep()
        End Select
    End Sub
    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        Me.Hide()
        frmSaisie.Show()
    End Sub
End Class
End Namespace
