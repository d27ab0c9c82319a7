' Shows one protocol's observations in a grid and lets the user delete one, move on to export, or
' leave. initDataGrid must run first: it binds a table built from the protocol's station list,
' hides the two index columns and records the protocol for the Next button. The delete handler
' reads the indexes from the selected row, edits the shared station list and rebinds a freshly
' exported table. FormMain.obervationsType controls the mode: "old" disables deletion and hides
' the return-to-entry button, and leaving by Back or Menu sets it back to "current".
Namespace Pocket_eRreleve
Public Class frmDataObsTable
    'PRIVATE DATATABLE VARIABLE.
    Public mdatasource As New DataTable()
    Private rm As New System.Resources.ResourceManager(GetType(frmDataObsTable))
    Public currentSelectedPr As String
    ''' <summary>
    ''' Setting the property also binds the grid to the new table, so the stored table and the
    ''' displayed one stay the same object.
    ''' </summary>
    Public Property odatasource() As DataTable
        Set(ByVal Value As DataTable)
            mDataSource = Value
            dgGrid2.DataSource = mDataSource
        End Set
        Get
            Return mDataSource
        End Get
    End Property

    ''' <summary>
    ''' The export form is initialized with the protocol recorded by initDataGrid. This form is
    ''' swapped for it only when that succeeds; otherwise it stays on screen.
    ''' </summary>
    Private Sub Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavSuivant.Click
        Dim initOK As Boolean = frmDataObsExport.initCtlExport(currentSelectedPr)
        If initOK = True Then
            Me.Hide()
            frmDataObsExport.Show()
        End If
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Leaving by the menu also leaves the earlier-observations mode, as Back does.
        FormMain.obervationsType = "current"
        Me.Hide()
        FormMain.Show()
    End Sub
    Public Sub LoadTable(ByRef oListObs As ClsListObservations)

    End Sub

    Private Sub BtnRetourSaisie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        Fonctions.RetourSaisie()
        Me.Hide()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        ' Back clears the old mode only when it is set, then returns to the choice form.
        If FormMain.obervationsType = "old" Then FormMain.obervationsType = "current"
        frmDataChoix.Show()
        Me.Hide()
    End Sub

    Private Sub BtnDeleteOneObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteOneObs.Click
        Try
            Dim wObs As Integer
            Dim wStaId As Integer
            Dim wSta As Integer
            ' The first two cells of the current row give the station index and the observation
            ' index inside that station.
            wStaId = CInt(dgGrid2.Item(dgGrid2.CurrentCell.RowNumber, 0))
            wObs = CInt(dgGrid2.Item(dgGrid2.CurrentCell.RowNumber, 1))
            ' Mono keeps a selected row's index across the rebinding below; the next tap in the
            ' shorter table then throws in the grid and ends the program.
            dgGrid2.UnSelect(dgGrid2.CurrentCell.RowNumber)
            If dgGrid2.VisibleRowCount > 0 Then
                ' A station holding a single observation is removed whole, so no empty station is
                ' left. For example, with 1 observation in station 2, station 2 is removed and
                ' later stations shift down one index; with 3 observations, only the chosen one is
                ' removed.
                wSta = CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations(wStaId).WhatLst.Count
                If wSta = 1 Then
                    CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations.RemoveAt(wStaId)
                    ' As frmEntryFin's undo does: back on the entry screens, the next observation
                    ' "same place" starts a new station instead of one removed or shifted here.
                    If frmEntryProtocol.maIndexStation >= wStaId Then frmEntryProtocol.maIndexStation = Nothing
                Else
                    CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations(wStaId).WhatLst.RemoveAt(wObs)
                End If
                ' The table is rebuilt from the updated list rather than edited in place, so grid
                ' rows again match the list's indexes after the shift.
                Dim wDataTable As DataTable = ClsFunctions.ExportListObsToDataTable(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)

                dgGrid2.DataSource = wDataTable
                dgGrid2.Refresh()
                ' Once the last station is gone, the protocol key is dropped, so a later
                ' initDataGrid call finds no key and reports no data.
                If CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations.Count = 0 Then
                    oProtocolsCurrentListObs.Remove(frmEntryChoixProtocol.selectedProtocolId)
                End If
            Else
                MsgBox(My.Resources.Images.Resources.alertNoData, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eReleve")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
        End Try
    End Sub
    ''' <summary>
    ''' Returns False after showing an alert when there is no list, no entry for the protocol, or no
    ''' station; it returns True once the grid is bound.
    ''' </summary>
    Public Function initDataGrid(ByRef oObservationsList As Hashtable, ByVal selectedPr As String) As Boolean
        Try
            If FormMain.obervationsType = "old" Then
                BtnDeleteOneObs.Enabled = False
            Else
                BtnDeleteOneObs.Enabled = True
            End If

            If Not IsNothing(oObservationsList) Then
                If oObservationsList.ContainsKey(selectedPr) Then
                    If CType(oObservationsList(selectedPr), ClsListObservations).lstStations.Count > 0 Then
                        Dim odataTable As DataTable = ClsFunctions.ExportListObsToDataTable(oObservationsList, selectedPr)
                        ' Mono keeps the selected row of the previous table; a tap in a shorter
                        ' table then throws in the grid and ends the program.
                        If dgGrid2.CurrentRowIndex >= 0 Then dgGrid2.UnSelect(dgGrid2.CurrentRowIndex)
                        dgGrid2.DataSource = Nothing
                        dgGrid2.DataSource = odataTable
                        dgGrid2.TableStyles.Clear()
                        'DG Fix: Column name sent to DataGrid is name of table
                        Dim tableStyle As New DataGridTableStyle
                        tableStyle.MappingName = odataTable.TableName
                        dgGrid2.TableStyles.Add(tableStyle)
                        ' Zero width hides the index columns while keeping them in the bound
                        ' table.
                        dgGrid2.TableStyles(odataTable.TableName).GridColumnStyles("StaIndex").Width = 0
                        dgGrid2.TableStyles(odataTable.TableName).GridColumnStyles("ObsIndex").Width = 0
                        currentSelectedPr = selectedPr
                    Else
                        MsgBox(My.Resources.Images.Resources.alertNoData, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eReleve")
                        Return False
                    End If
                Else
                    MsgBox(My.Resources.Images.Resources.alertNoData, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eReleve")
                    Return False
                End If
            Else
                MsgBox(My.Resources.Images.Resources.alertNoProtocolSelected, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eReleve")
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Visibility is reset on each repaint, so the return-to-entry button follows the current mode.
    ''' </summary>
    Private Sub frmDataObsTable_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If FormMain.obervationsType = "old" Then
            BtnDataShow.Visible = False
        Else
            BtnDataShow.Visible = True
        End If
    End Sub
End Class
End Namespace
