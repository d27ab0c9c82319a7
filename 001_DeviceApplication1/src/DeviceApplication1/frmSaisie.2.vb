Namespace DeviceApplication1
''' <summary>
''' Each Suivant click adds one row to the table held by dgGrid, which is also handed to frmTable.
''' </summary>
Public Class frmSaisie
    Private m_spz As String
    Private mr_spz As String

    Public val_Ind1 As String
    Public val_Ind2 As String
    Public val_Ind As String


    ''' <summary>
    ''' Setting this also shows the species in lblEsp, and that label text is what gets recorded.
    ''' </summary>
    Public Property strSPZ() As String
        Get
            Return m_spz
        End Get
        Set(ByVal Value As String)
            m_spz = Value
            lblEsp.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The two inputs start disabled; picking a radio button enables only its own input.
    ''' </summary>
    Private Sub rb_nbreInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_nbreInd.CheckedChanged
        DUp_NbInd.Enabled = True
        DUp_IndAb.Enabled = False
    End Sub

    Private Sub rb_IndAb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_IndAb.CheckedChanged
        DUp_IndAb.Enabled = True
        DUp_NbInd.Enabled = False
    End Sub
    '-------- fin saisie

    Public Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Dim dt As New DataTable("Observation")
        dt.TableName = "Observation"
        val_Ind1 = DUp_NbInd.Text
        val_Ind2 = DUp_IndAb.Text
        If (rb_IndAb.Checked = False) Then
            val_Ind = val_Ind1
        End If
        ' The abundance index can be "isolé", so NOMBRE holds text, not a number.
        If (rb_IndAb.Checked = True) Then val_Ind = val_Ind2
        ' An empty study zone is stored as the text "null".
        If frmZoneLieu.zonetude = "" Then
            frmZoneLieu.zonetude = "null"
        Else
            frmZoneLieu.zonetude = frmZoneLieu.zonetude
        End If
        ' Both inputs disabled means no entry type was chosen, so no row is added.
        If DUp_IndAb.Enabled = False And DUp_NbInd.Enabled = False Then
            MsgBox("Saisissez un nombre où un indice !", MsgBoxStyle.Exclamation, "Contoso Ecology")
        Else
            ' On the first entry, the nine columns are created in the order that row(0) to row(8)
            ' fill.
            If dgGrid.DataSource Is Nothing Then
                Dim dtT As New DataTable()
                dtT.TableName = "Observation"
                dtT.Columns.Add("DATE")
                dtT.Columns.Add("ESPECE")
                dtT.Columns.Add("NOMBRE")
                dtT.Columns.Add("LONGITUDE")
                dtT.Columns.Add("LATITUDE")
                dtT.Columns.Add("DOP")
                dtT.Columns.Add("PRECISION")
                dtT.Columns.Add("ZONE")
                dtT.Columns.Add("OBSERVATEUR")
                dt = dtT
            Else
                dt = CType(dgGrid.DataSource, DataTable)
            End If
            ' Collect the data for the new row.
            Dim row As DataRow = dt.NewRow()
            ' With no port or no latitude, position comes from frmZoneLieu; otherwise GPS is used
            ' and the zone is saved as "Null".
            If FormMain.LecteurGPS.LST_Ports.SelectedIndex = -1 Or FormMain.LecteurGPS.TXT_Latitude.Text = "0" Or FormMain.LecteurGPS.TXT_Latitude.Text = "" Then
                row(0) = lblDate.Text
                row(1) = lblEsp.Text
                row(2) = val_Ind
                row(3) = frmZoneLieu.longitude
                row(4) = frmZoneLieu.latitude
                row(5) = frmLocalisation.lbDop.Text
                row(6) = frmLocalisation.lbPrecision.Text
                row(7) = frmZoneLieu.zonetude
                row(8) = txtIdObs.Text
            Else
                row(0) = lblDate.Text
                row(1) = lblEsp.Text
                row(2) = val_Ind
                row(3) = frmLocalisation.lblLongitude.Text
                row(4) = frmLocalisation.lblLatitude.Text
                row(5) = frmLocalisation.lbDop.Text
                row(6) = frmLocalisation.lbPrecision.Text
                row(7) = "Null"
                row(8) = txtIdObs.Text
            End If
            dt.Rows.Add(row)
            dgGrid.DataSource = dt
            frmTable.odatasource = dgGrid.DataSource
        End If
        ' This runs even when no row was added.
        frmFin.Show()
        Me.Hide()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub
End Class
End Namespace
