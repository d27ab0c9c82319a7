' Lets the user pick a taxon from a database-backed list, either as a flat list of taxa or by
' first choosing a group (Level1), then narrowing it with letter lists and a search box. Every
' query path clears TaxonsList, runs SQL through requeteSelectScrollList, then calls reload, which
' rebuilds a single Sample.MainDialog for the current listKind; the dialog's selected line is
' later read as an index into TaxonsList. The mode string listKind ("all", "group" or "Taxagroup")
' decides which SQL each button runs and where Back goes. An 80 ms timer repaints the form, and
' painting and mouse input go to the top of dialogStack. Next hands the chosen taxon's id and
' storage name to frmEntryProtocol.
Imports System.Reflection

Namespace Pocket_eRreleve
Public Class frmEntryChoixTaxon
    ''' <summary>
    ''' Dialogs for the current list; reload always leaves exactly one MainDialog in it, and Last()
    ''' is the one that paints and takes input.
    ''' </summary>
    Private dialogStack As List(Of TouchUI.Dialog)
    ''' <summary>
    ''' Calls Refresh every 80 ms while enabled, which drives the slide animation in OnPaint.
    ''' </summary>
    Private timer As Timer
    ''' <summary>
    ''' Set by reload; until then painting is skipped and the timer is not toggled on activation.
    ''' </summary>
    Private loaded As Boolean = False
    ''' <summary>
    ''' Horizontal position of the incoming frame during a slide; zero means no slide is running.
    ''' </summary>
    Private animationLeft As Integer
    Private animationOffset As Integer
    ''' <summary>
    ''' Current list mode: "all" (flat taxa), "group" (Level1 labels) or "Taxagroup" (taxa of
    ''' str_groupName).
    ''' </summary>
    Dim listKind As String = "all"
    ''' <summary>
    ''' Public flag set only when Load finishes without an exception.
    ''' </summary>
    Public IsLoaded As Boolean = False
    ''' <summary>
    ''' Label of the group last picked in navigate; the Taxagroup queries in BtnStart_Click look its
    ''' id up again from this label.
    ''' </summary>
    Dim str_groupName As String = "null"

    Public blHierarchicList As Boolean
    Private Sub frmEntryChoixTaxon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            ' The database file must sit next to the executable; if it is missing the form closes
            ' before any query runs.
            wExePath = [Assembly].GetExecutingAssembly().Location
            wStartupPath = System.IO.Path.GetDirectoryName(wExePath)

            gFichierBase = System.IO.Path.Combine(wStartupPath, "Pocket eReleve.sdf")
            If Not System.IO.File.Exists(gFichierBase) Then
                MsgBox(My.Resources.Images.Resources.databaseDoesNotExist)
                Me.Close()
                Exit Sub
            End If

            '**********************************
            blHierarchicList = requeteHierarhicList()
            '*************************************

            Cursor.Current = Cursors.WaitCursor
            TaxonsList.Clear()
            ' In hierarchic mode the list starts with the extra "TOUS" entry ahead of the group
            ' labels, so picking it shows all taxa instead of one group.
            If blHierarchicList = True Then


                TaxonsList.Add("TOUS")
                BtnClass.Text = ""
                listKind = "group"
                Me.Requete("*", "Level1", "Level1_label", listKind)
            Else

                BtnClass.Text = ""
                listKind = "all"

                Requete("*", "Taxons", "Display_name", listKind)
            End If

            ' Runs after the query so the new dialog is built for the list kind just filled.
            reload(listKind)
            Cursor.Current = Cursors.Default
            Me.IsLoaded = True
        Catch
        End Try
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Refresh()
    End Sub

    Private Sub frmEntryChoixTaxon_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only after reload has created the timer; before that timer is Nothing.
        If loaded Then
            timer.Enabled = True
        End If
    End Sub

    Private Sub frmEntryChoixTaxon_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If loaded Then
            timer.Enabled = False
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        If Not loaded Then
            Return
        End If

        ' The top dialog draws onto the shared PaintGraphics; the form then copies PaintBitmap to
        ' the screen.
        dialogStack.Last().Paint(Sample.Common.Instance.PaintGraphics)

        Dim rect As Rectangle = Sample.Common.Instance.ClientRectangle

        ' Slide trace for a 240-pixel width after navigateBack: animationLeft -240 and offset -60,
        ' so frames draw the new image at -240, -180, -120, -60, then the Else branch draws it at
        ' 0. The old snapshot is drawn one width to the right of it (0, 60, 120, 180), so both
        ' slide right together.
        If animationLeft Then
            e.Graphics.DrawImage(Sample.Common.Instance.PaintCopyBitmap, New Rectangle(animationLeft - rect.Width * (animationLeft.CompareTo(0)), 0, rect.Width, rect.Height), rect, GraphicsUnit.Pixel)
            e.Graphics.DrawImage(Sample.Common.Instance.PaintBitmap, New Rectangle(animationLeft, 0, rect.Width - 20, rect.Height - 20), rect, GraphicsUnit.Pixel)

            animationLeft = animationLeft - animationOffset

            ' Snaps to zero once less than one step remains, so the slide cannot overshoot past
            ' the origin.
            If Math.Abs(animationLeft) < Math.Abs(animationOffset) Then
                animationLeft = 0
            End If
        Else
            e.Graphics.DrawImage(Sample.Common.Instance.PaintBitmap, rect, rect, GraphicsUnit.Pixel)
        End If
    End Sub

    ''' <summary>
    ''' Left empty so the background is not erased before OnPaint covers the client area with the
    ''' bitmap.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    ''' <summary>
    ''' Handler for the dialog's Selected event, hooked up in reload.
    ''' </summary>
    Private Sub dialogSelected(ByVal sender As Object, ByVal e As EventArgs)
        Refresh()
        navigateForward()
    End Sub

    Private Sub frmEntryChoixTaxon_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Mouse, key and paint handlers all go to the top of dialogStack, which exists only once
        ' reload has run.
        dialogStack.Last().MouseDown(New Point(e.X, e.Y))
    End Sub

    Private Sub frmEntryChoixTaxon_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        dialogStack.Last().MouseMove(New Point(e.X, e.Y))
    End Sub

    Private Sub frmEntryChoixTaxon_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        dialogStack.Last().MouseUp(New Point(e.X, e.Y))
    End Sub

    Private Sub navigateForward()
        ' Saves the current frame into the copy bitmap that OnPaint draws as the outgoing image
        ' during a slide.
        Sample.Common.Instance.PaintCopyGraphics.DrawImage(Sample.Common.Instance.PaintBitmap, 0, 0)
        navigate()
    End Sub

    Private Sub navigateBack()
        ' The timer is stopped while the stack changes so no repaint runs against a half-updated
        ' stack.
        timer.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        Sample.Common.Instance.PaintCopyGraphics.DrawImage(Sample.Common.Instance.PaintBitmap, 0, 0)

        dialogStack.Remove(dialogStack.Last())
        navigate()
        ' Negative step with a start one full width to the left makes the new dialog slide in from
        ' the left; dividing by 4 gives four animated frames.
        animationOffset = (-Sample.Common.Instance.ClientRectangle.Width) / 4
        animationLeft = -Sample.Common.Instance.ClientRectangle.Width

        Cursor.Current = Cursors.Default

        timer.Enabled = True
    End Sub

    Private Sub navigate()
        Try


            ' Selection only changes the list in group mode; in the other modes a selected line is
            ' only redrawn and is read later by Next.
            If listKind = "group" Then
                Dim dialog As Sample.MainDialog = CType(dialogStack.First(), Sample.MainDialog)
                Dim selectedIndex As Short = dialog.SelectedLine

                If TaxonsList.Count < selectedIndex Then
                    Me.ReloadForm()
                End If

                ' The dialog's selected line indexes TaxonsList directly, so the dialog's rows
                ' must match the list order.
                str_groupName = TaxonsList(selectedIndex).ToString

                If str_groupName = "TOUS" Then

                    ' Picking "TOUS" switches to the flat list and starts it at taxa with
                    ' Letter_Id 65.
                    listKind = "all"
                    TaxonsList.Clear()
                    BtnClass.Text = "TOUS" & ">"

                    '-------------------------------------------------
                    Try
                        openConnection()

                        Dim SQL_New1 As String = "SELECT * FROM Taxons WHERE Letter_Id = 65 "
                        requeteSelectScrollList(SQL_New1, "Display_name", "all")
                    Catch ex As Exception
                        MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        Exit Sub
                    End Try


                    Me.reload(listKind)

                    '-------------------------------------------
                Else
                    Dim Cls_Pchar As String

                    ' Breadcrumb for the button: names under 10 characters get ">" added; longer
                    ' ones are cut to 7 characters plus "...>", so "Mammiferes" becomes
                    ' "Mammife...>".
                    If str_groupName.Length < 10 Then
                        Cls_Pchar = str_groupName + ">"
                    Else
                        Cls_Pchar = str_groupName.Substring(0, 7)
                        Cls_Pchar = Cls_Pchar + "...>"
                    End If

                    BtnClass.Text = Cls_Pchar

                    TaxonsList.Clear()

                    ' Runs while listKind is still "group"; it is switched to "Taxagroup" only
                    ' afterwards, before the dialog is rebuilt.
                    RequeteTaxonByGroup(str_groupName)

                    listKind = "Taxagroup"

                    reload(listKind)

                    ' Short result lists turn the letter lists off; BtnGroup_Click, BtnAll_Click
                    ' and BtnRetour_Click turn them back on.
                    If TaxonsList.Count < 12 Then
                        Me.lstAlfaA.Enabled = False
                        Me.lstAlfaB.Enabled = False
                    End If

                    txtNom1.Text = ""

                End If


            End If
        Catch ex As Exception
            ' Any failure while navigating falls back to the starting list.
            Me.ReloadForm()
        End Try
    End Sub

    Private Sub frmEntryChoixTaxon_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Dialogs are sized to the form's client area (the whole screen on the device).
        Sample.Common.Instance.ClientRectangle = Me.ClientRectangle

        If loaded Then
            For Each td As TouchUI.Dialog In dialogStack
                td.Resize(Sample.Common.Instance.ClientRectangle)
            Next
        End If

        Refresh()
    End Sub

    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        dialogStack.Last().KeyDown(e)
    End Sub

    Private Sub actionMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dialog As Sample.MainDialog = CType(dialogStack.First(), Sample.MainDialog)

        dialog.SelectedLine = 8
        dialog.MouseUp(New Point(0, 300))
    End Sub

    Private Sub exitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged
        Dim key As String

        ' The key is the character at index 1 of the item text, so each item needs at least two
        ' characters.
        key = lstAlfaB.SelectedItem.ToString.Substring(1, 1)

        ' Selected text in the box is replaced by the key; otherwise the key is appended to the
        ' search text.
        If txtNom1.SelectedText <> "" Then
            txtNom1.Text = key

        Else
            If txtNom1.Text = "" Then
                txtNom1.Text = key

            Else
                txtNom1.Text = txtNom1.Text & key
            End If
        End If

        '-------------------------------------------------

    End Sub

    Private Sub lstAlfaA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaA.SelectedIndexChanged
        Dim key As String

        key = lstAlfaA.SelectedItem.ToString.Substring(1, 1)

        If txtNom1.SelectedText <> "" Then
            txtNom1.Text = key

        Else
            If txtNom1.Text = "" Then
                txtNom1.Text = key

            Else
                txtNom1.Text = txtNom1.Text & key
            End If
        End If
        '-------------------------------------------------


    End Sub

    ''' <summary>
    ''' Builds a one-column query on strTable. strLettre "*" means no prefix filter and uses
    ''' "Letter_Id &gt; 60" instead; any other value is a LIKE prefix with quotes doubled, so "O'"
    ''' becomes LIKE 'O''%'. Only "group" is passed on as the list kind; every other kind, Taxagroup
    ''' included, is passed as "all".
    ''' </summary>
    Public Sub Requete(ByVal strLettre As String, ByVal strTable As String, ByVal strCol As String, ByRef refListKind As String)
        '-------------------------------------------------
        Try
            openConnection()

            Dim strSQL As String

            If strLettre <> "*" Then

                strSQL = "SELECT" & " " & strCol & " FROM " & strTable & " WHERE " & strCol & " LIKE '" & Replace(strLettre, "'", "''") & "%' ORDER BY" & " " & strCol & ""

            Else
                strSQL = "SELECT" & " " & strCol & " FROM " & strTable & " WHERE Letter_Id > 60 "
            End If

            If refListKind = "group" Then
                requeteSelectScrollList(strSQL, strCol, "group")

            Else
                requeteSelectScrollList(strSQL, strCol, "all")

            End If

        Catch ex As Exception
            ' On failure the caller has already cleared TaxonsList, so the list stays empty.
            MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)

            Exit Sub
        End Try
        '-------------------------------------------------
    End Sub

    ''' <summary>
    ''' Two steps: find the Level1_id whose label equals the group name, then list the taxa carrying
    ''' that id. idgrp starts at 0 in case the lookup returns nothing.
    ''' </summary>
    Public Sub RequeteTaxonByGroup(ByVal group As String)
        '-------------------------------------------------
        Dim idgrp As Integer = 0

        Try
            openConnection()

            Dim strSQL_Temp As String = "SELECT * FROM Level1 WHERE Level1_label ='" & Replace(group, "'", "''") & "'"
            idgrp = requeteSelectID(strSQL_Temp, "Level1_id")

            Dim strSQL_New As String = "SELECT * FROM Taxons WHERE Level1_id =" & idgrp & " "

            ' The connection is opened again before the second query, as BtnStart_Click does on
            ' the same path.
            openConnection()
            requeteSelectScrollList(strSQL_New, "Display_name", "all")

        Catch ex As Exception
            MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        '-------------------------------------------------
    End Sub

    ''' <summary>
    ''' Replaces the whole dialog stack with a single new MainDialog sized to the current client
    ''' area, and starts a new repaint timer.
    ''' </summary>
    Public Sub reload(ByVal strListKind As String)

        dialogStack = Nothing
        dialogStack = New List(Of TouchUI.Dialog)

        Dim dialog As New Sample.MainDialog(Sample.Common.Instance.ScreenFactor, Sample.Common.Instance.ClientRectangle, "", strListKind)
        AddHandler dialog.Selected, AddressOf dialogSelected
        dialogStack.Add(dialog)

        timer = New Timer()
        timer.Interval = 80

        AddHandler timer.Tick, AddressOf timer_Tick

        timer.Enabled = True
        loaded = True
        ' No line is selected after a rebuild, so Next warns until the user picks one.
        CType(dialogStack.First(), Sample.MainDialog).SelectedLine = -1
    End Sub

    Private Sub BtnGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lstAlfaA.Enabled = True
        Me.lstAlfaB.Enabled = True
        listKind = "group"
        TaxonsList.Clear()
        ' Starts the group list at labels beginning with "A".
        Me.Requete("A", "Level1", "Level1_label", listKind)
        reload(listKind)
    End Sub

    Private Sub BtnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listKind = "all"
        TaxonsList.Clear()
        Me.lstAlfaA.Enabled = True
        Me.lstAlfaB.Enabled = True
        '-------------------------------------------------
        Try
            openConnection()

            ' Starts the flat list at names beginning with "a".
            Dim strSQL As String = "SELECT Display_name FROM Taxons WHERE Display_name LIKE 'a%'"
            requeteSelectScrollList(strSQL, "Display_name", "all")
        Catch ex As Exception
            MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        reload(listKind)
        '-------------------------------------------------

    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Deleting with text selected clears the whole box; the length check then finds nothing to
        ' trim.
        If txtNom1.SelectedText <> "" Then
            txtNom1.Text = ""
        End If
        If txtNom1.Text.Length > 0 Then
            ' Without a selection only the last character is removed, so "ABC" becomes "AB".
            txtNom1.Text = Mid(txtNom1.Text, 1, Len(txtNom1.Text) - 1)
            txtNom1.Refresh()
        End If

    End Sub

    Private Sub BtnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStart.Click

        ' An empty box reloads the default list for the current mode: taxa with Letter_Id 65,
        ' every group in label order, or all taxa of the current group.
        If txtNom1.Text = "" Then
            TaxonsList.Clear()
            openConnection()
            Try
                Select Case Me.listKind
                    Case "all"
                        Cursor.Current = Cursors.WaitCursor
                        Dim strSQL_New As String = "SELECT Display_name FROM Taxons WHERE Letter_Id = 65"
                        requeteSelectScrollList(strSQL_New, "Display_name", "all")
                        Cursor.Current = Cursors.Default

                    Case "group"
                        Cursor.Current = Cursors.WaitCursor
                        Dim strSQL_New As String = "SELECT * FROM Level1 ORDER BY Level1_label"
                        requeteSelectScrollList(strSQL_New, "Level1_label", "group")
                        Cursor.Current = Cursors.Default

                    Case "Taxagroup"
                        Cursor.Current = Cursors.WaitCursor
                        Dim idgrp As Short
                        Dim strSQL_Temp As String = "SELECT * FROM Level1 WHERE Level1_label ='" & Replace(str_groupName, "'", "''") & "'"
                        idgrp = requeteSelectID(strSQL_Temp, "Level1_id")
                        Dim strSQL_New As String = "SELECT * FROM Taxons WHERE Level1_id =" & idgrp & " "
                        Cursor.Current = Cursors.Default
                        openConnection()
                        requeteSelectScrollList(strSQL_New, "Display_name", "all")

                End Select
            Catch ex As Exception
                MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        Else
            Dim clause As String
            Try
                TaxonsList.Clear()

                Dim str As String = txtNom1.Text
                ' The user's "*" becomes the SQL wildcard, and a "%" is also added at the end, so
                ' "ab*c" matches LIKE 'ab%c%'.
                str = str.Replace("*", "%")
                openConnection()
                Cursor.Current = Cursors.WaitCursor
                Select Case Me.listKind
                    Case "all"
                        Dim str_interm As String
                        str_interm = str.Substring(0, 1)

                        ' A search that starts with a wildcard falls back to the Letter_Id 65
                        ' list. Otherwise a taxon matches only when its Letter_Id equals the
                        ' Unicode code of its own uppercased first letter and its uppercased name
                        ' matches the pattern.
                        If str_interm <> "%" Then
                            clause = "SELECT * FROM Taxons WHERE Letter_Id = UNICODE(UPPER(SUBSTRING(Display_name,1,1))) AND (UPPER(Display_name) LIKE '" & Replace(str, "'", "''") & "%') ORDER BY Display_name"
                            requeteSelectScrollList(clause, "Display_name", "all")
                        Else
                            Cursor.Current = Cursors.WaitCursor
                            Dim strSQL_New As String = "SELECT Display_name FROM Taxons WHERE Letter_Id = 65"
                            requeteSelectScrollList(strSQL_New, "Display_name", "all")

                        End If

                    Case "group"
                        clause = "SELECT * FROM Level1 WHERE UPPER(Level1_label) LIKE '" & Replace(str, "'", "''") & "%' "
                        requeteSelectScrollList(clause, "Level1_label", "group")

                    Case "Taxagroup"
                        Dim idgrp As Integer
                        clause = "SELECT * FROM Level1 WHERE Level1_label ='" & Replace(Me.str_groupName, "'", "''") & "'"
                        idgrp = requeteSelectID(clause, "Level1_id")

                        ' Taxa of the current group are filtered by the typed prefix as well as by
                        ' group id.
                        clause = "SELECT * FROM Taxons WHERE Level1_id =" & idgrp & " AND (UPPER(Display_name) LIKE '" & Replace(str, "'", "''") & "%')"
                        openConnection()
                        requeteSelectScrollList(clause, "Display_name", "all")
                End Select
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try

        End If

        reload(listKind)


    End Sub

    Private Sub BtnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        ' A group label cannot be passed on as a species; the user must open a group first.
        If listKind = "group" Then
            MsgBox("selectionnez un taxon")

        ElseIf TaxonsList.Count > 0 Then
            Dim dialog As Sample.MainDialog = CType(dialogStack.First(), Sample.MainDialog)

            Dim selectedIndex As Short = dialog.SelectedLine
            If selectedIndex >= 0 Then
                Dim MyEspece As String = TaxonsList(selectedIndex).ToString
                Dim initial As String = MyEspece.Substring(0, 1)
                Dim MyinitialId As Integer
                Dim MyCode As String


                Dim clause As String
                Dim results As String

                Try
                    openConnection()

                    ' Looks the species up by its exact display name. requeteSelectTaxa returns
                    ' "Initial_Id;Storage_name", so "12;ABC" yields id 12 and code "ABC".
                    clause = " SELECT * FROM Taxons WHERE Letter_Id = UNICODE(UPPER(SUBSTRING(Display_name,1,1))) AND Display_name = '" & Replace(MyEspece, "'", "''") & "'"
                    results = requeteSelectTaxa(clause, "Initial_Id", "Storage_name")


                    MyinitialId = CInt(results.Split(";"c)(0))
                    MyCode = results.Split(";"c)(1)

                Catch ex As Exception
                    MsgBox("Impossible d'ouvrir la connexion !", MsgBoxStyle.Exclamation)
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

                frmEntryProtocol.monIdEspece = MyinitialId
                frmEntryProtocol.monEspece = MyCode

                ' Records this form's name in frmEntryProtocol.lastform, and stops the repaint
                ' timer before this form is hidden.
                frmEntryProtocol.lastform = Me.Name.ToString
                timer.Enabled = False
                frmEntryProtocol.Show()
                Me.Hide()
            Else
                MsgBox("selectionner item")
            End If


        End If
    End Sub

    Private Sub BtnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click

        ' From a taxon list, hierarchic mode steps back up to the group list with "TOUS"; a flat
        ' list leaves for the GPS form.
        If listKind = "all" Or listKind = "Taxagroup" Then
            If Me.blHierarchicList Then 'HIERARCHIC
                BtnClass.Text = ""
                listKind = "group"
                TaxonsList.Clear()

                TaxonsList.Add("TOUS")
                Me.lstAlfaA.Enabled = True
                Me.lstAlfaB.Enabled = True
                Me.Requete("*", "Level1", "Level1_label", listKind)
                reload(listKind)
            Else
                Me.Hide()
                frmEntryGPS.Show()
            End If
        Else
            ' Leaving from the group list first restores the waypoint name and description saved
            ' on frmEntryProtocol, unless they hold the string "Null".
            If frmEntryProtocol.mawptname <> "Null" Then
                frmEntryGPS.txt_wptName.Text = frmEntryProtocol.mawptname
            End If
            If frmEntryProtocol.madescription <> "Null" Then
                frmEntryWptDescription.TXT_DescriptionZoneEtude.Text = frmEntryProtocol.madescription
            End If

            ' The entry step and the next form depend on the observation type: "Ponctuel" sets 2.1
            ' and returns to GPS, "monitoring" sets 2.2 and returns to site choice, and anything
            ' else returns to GPS.
            If frmEntryChoixTypeObs.bTypeSite = "Ponctuel" Then
                frmEntryFin.dEntryStep = 2.1
                Me.Hide()
                frmEntryGPS.Show()
            ElseIf frmEntryFin.typeObs = "monitoring" Then
                frmEntryFin.dEntryStep = 2.2
                Me.Hide()
                frmEntryChoixSite.Show()
            Else
                Me.Hide()
                frmEntryGPS.Show()
            End If


        End If

        ' The search text is cleared on every Back, whichever branch ran.
        txtNom1.Text = ""

    End Sub

    Private Sub btn_Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Hide()
        FormMain.Show()
        ' Resets the entry step so the entry sequence starts over from the main menu.
        frmEntryFin.dEntryStep = 0
    End Sub

    Private Sub BtnDataShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        Dim Ds As Boolean = frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)
        ' Switches to the data table only when initDataGrid reports success, and records this form
        ' as the one to go back to.
        If Ds Then
            Fonctions.previous = Me.Name
            frmDataObsTable.Show()
            Me.Hide()
        End If

    End Sub

    Private Sub BtnClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TaxonsList.Clear()
        ' Requeries groups starting with "A" but keeps the current listKind for the rebuild.
        Me.Requete("A", "Level1", "Level1_label", listKind)
        reload(listKind)
    End Sub

    ''' <summary>
    ''' Resets to the same starting list as Load, and also clears the breadcrumb and the search
    ''' text; the flat query selects Display_name where Letter_Id &gt; 60.
    ''' </summary>
    Public Sub ReloadForm()
        Cursor.Current = Cursors.WaitCursor
        TaxonsList.Clear()
        If Me.blHierarchicList Then
            TaxonsList.Add("TOUS")
            listKind = "group"
            Me.Requete("*", "Level1", "Level1_label", listKind)
        Else
            Me.listKind = "all"
            Me.Requete("*", "Taxons", "Display_name", listKind)
        End If

        reload(listKind)

        BtnClass.Text = ""
        txtNom1.Text = ""
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The breadcrumb button serves as a way back to the starting list.
    ''' </summary>
    Private Sub BtnClass_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClass.Click
        ReloadForm()
    End Sub
End Class
End Namespace
