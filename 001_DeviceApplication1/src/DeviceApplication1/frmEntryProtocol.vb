' Builds the protocol data-entry screen: when it gets focus it shows the current protocol name,
' and initProtocolFieldControl swaps in up to two typed field controls described by the shared
' oProtocole object. Each field control is named txtProtValeurVar1 or txtProtValeurVar2 and placed
' at a fixed height chosen by its field number. On Next, the values are read back by those names
' into oProtocole, the controls are reset for the next entry, and an observation is built and
' attached either to an existing station by index or to a new station added to FormMain.oListObs.
' The navigation buttons show another form and hide this one, so this form's state persists
' between visits.
Imports System.Windows.Forms
Imports Microsoft.WindowsCE.Forms

Namespace DeviceApplication1
Public Class frmEntryProtocol
    Private lblNomProtocol As New Label
    Private methode As String
    ''' <summary>
    ''' Vertical positions of the field controls: field 1 sits at y=25 and field 2 at y=120.
    ''' </summary>
    Private yloc1 As Int16 = 25
    Private yloc2 As Int16 = 120
    Public malongitude As Nullable(Of Double)
    Public malatitude As Nullable(Of Double)
    Public monaltitude As Nullable(Of Double)
    Public madop As Nullable(Of Double)
    Public monEspece As String
    Public monIdEspece As Nullable(Of Integer)
    Public maprecision As Nullable(Of Double)
    Public madescription As String
    Public monIdZoneEtude As Integer
    Public maZoneEtude As String
    ''' <summary>
    ''' The literal "Null" is used throughout as the marker for an absent value, not Nothing.
    ''' </summary>
    Public mawptname As String = "Null"
    Public Quality As String = "Null"
    Public maStation As ClsStation
    Public monObservation As ClsObservation
    ''' <summary>
    ''' Zero is taken to mean no station has been saved yet from this form; after the first save it
    ''' holds the index returned by the station list.
    ''' </summary>
    Public maIndexStation As Integer
    Private maIdObs As Integer
    Public oObs As ClsObservation


    'Gestion de la forme
    Private Sub frmAffichProtocol_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        afficherNomProtocole(oProtocole.strProtName)
    End Sub
    Public Sub initProtocolFieldControl()
        Dim ctl As Control

        'Suppression des ctl et des barre de separation
        For i As Integer = Me.Controls.Count - 1 To 0 Step -1
            ctl = Me.Controls(i)
            ' Only the two protocol field controls are removed; the name label and buttons stay on
            ' the form.
            If ctl.Name = "txtProtValeurVar1" Or ctl.Name = "txtProtValeurVar2" Then
                Me.Controls.Remove(ctl)
                ctl.Dispose()
            End If
        Next
        'Création des différents controles
        'champs variable 1
        If Not oProtocole.strProtField1Name = "Null" Then
            CreateOneControle(oProtocole.strProtField1Type, oProtocole.strProtField1Name, oProtocole.strProtField1Unit, oProtocole.strProtListValues, 1)
        End If

        If Not oProtocole.strProtField2Name = "Null" Then
            'champs variable 2
            CreateOneControle(oProtocole.strProtField2Type, oProtocole.strProtField2Name, oProtocole.strProtField2Unit, oProtocole.strProtListValues, 2)
        End If
    End Sub
    Private Sub CreateOneControle(ByVal strFieldType As String, ByVal strFieldName As String, ByVal strFieldUnit As String, ByVal strFieldList As String, ByVal intNumField As Integer)
        ' For an unknown type only a message is shown and no control is created, so on save the
        ' stored value for that field is left as it was.
        Select Case strFieldType
            Case "entier"
                ajoutControlsChampsTypeEntier(strFieldName, strFieldUnit, intNumField)
            Case "booleen"
                ajoutControlsChampsTypeBool(strFieldName, intNumField)
            Case "texte"
                ajoutControlsChampsTypeTexte(strFieldName, intNumField)
            Case "liste"
                ajoutControlsChampsTypeListe(strFieldName, strFieldList, intNumField)
            Case "sexCount"
                ajoutControlsChampsTypeSexCount(strFieldName, intNumField)
            Case Else
                MsgBox("erreur")
        End Select


    End Sub
    Public Sub ajoutControlsChampsTypeEntier(ByVal strNomVariable As String, ByVal strUnit As String, Optional ByVal intNumField As Int16 = 1)
        Try
            Dim objProtCtrlInt As New CtlFieldInteger
            Dim yloc As Int16

            ' Any field number other than 1 is placed at the second position.
            If intNumField = 1 Then yloc = yloc1 Else yloc = yloc2

            If Not strNomVariable = "Null" Then
                ' This name is the key BtnSuivant_Click and initProtocolFieldControl use to find
                ' the control again.
                objProtCtrlInt.Name = "txtProtValeurVar" & intNumField
                objProtCtrlInt.Location = New System.Drawing.Point(11, yloc)
                objProtCtrlInt.TxtFieldName.Text = strNomVariable
                ' The unit is shown only when it is neither empty nor "Null".
                If Not strUnit = "" And Not strUnit = "Null" Then objProtCtrlInt.TxtValUnit.Text = strUnit
                Me.Controls.Add(objProtCtrlInt)
            End If
        Catch ex As Exception
            MsgBox("erreur dans le type de variable")
        End Try
    End Sub
    Private Sub ajoutControlsChampsTypeBool(ByVal strNomVariable As String, Optional ByVal intNumField As Int16 = 1)
        Dim yloc As Int16
        If intNumField = 1 Then yloc = yloc1 Else yloc = yloc2

        Dim objProtCtrlBool As New CtlFieldBoolean
        If Not strNomVariable = "Null" Then
            objProtCtrlBool.Name = "txtProtValeurVar" & intNumField
            objProtCtrlBool.Location = New System.Drawing.Point(11, yloc)
            objProtCtrlBool.TxtFieldName.Text = strNomVariable
            Me.Controls.Add(objProtCtrlBool)
        End If
    End Sub
    Private Sub ajoutControlsChampsTypeTexte(ByVal strNomVariable As String, Optional ByVal intNumField As Int16 = 1)
        Dim yloc As Int16
        If intNumField = 1 Then yloc = yloc1 Else yloc = yloc2

        Dim objProtCtrlText As New CtlFieldText
        If Not strNomVariable = "Null" Then
            objProtCtrlText.Name = "txtProtValeurVar" & intNumField
            objProtCtrlText.Location = New System.Drawing.Point(11, yloc)
            objProtCtrlText.TxtFieldName.Text = strNomVariable
            Me.Controls.Add(objProtCtrlText)
        End If
    End Sub
    Public Sub ajoutControlsChampsTypeListe(ByVal strNomVariable As String, ByVal listeValeurs As String, Optional ByVal intNumField As Int16 = 1)
        Dim objProtCtrlCmb As New CtlFieldList
        Dim yloc As Int16
        If intNumField = 1 Then yloc = yloc1 Else yloc = yloc2

        If Not strNomVariable = "Null" Then
            objProtCtrlCmb.Name = "txtProtValeurVar" & intNumField
            objProtCtrlCmb.Location = New System.Drawing.Point(11, yloc)
            objProtCtrlCmb.TxtFieldName.Text = strNomVariable
            objProtCtrlCmb.insertComboboxValue(listeValeurs, 2)
            Me.Controls.Add(objProtCtrlCmb)
        End If
    End Sub
    Public Sub ajoutControlsChampsTypeSexCount(ByVal strNomVariable As String, Optional ByVal intNumField As Int16 = 1)
        Dim objProtCtrlSexCount As New CtlFieldSexCount
        Dim yloc As Int16
        If intNumField = 1 Then yloc = yloc1 Else yloc = yloc2

        If Not strNomVariable = "Null" Then
            objProtCtrlSexCount.Name = "txtProtValeurVar" & intNumField
            objProtCtrlSexCount.Location = New System.Drawing.Point(11, yloc)
            ' Unlike the other field types, this control gets no field name text.
            Me.Controls.Add(objProtCtrlSexCount)
        End If
    End Sub

    Private Sub afficherNomProtocole(ByVal strNomProtocole As String)
        ' The same label object is repositioned and re-added each time, showing the name in bold
        ' Tahoma 10 at the top of the form.
        lblNomProtocol.Location = New System.Drawing.Point(5, 2)
        lblNomProtocol.Size = New System.Drawing.Size(220, 20)
        lblNomProtocol.Text = strNomProtocole
        lblNomProtocol.Font = New Font("Tahoma", 10, FontStyle.Bold)
        Me.Controls.Add(lblNomProtocol)
    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Keyboard.Click
        ClSIP.ChangeState()

    End Sub

    Private Sub BtnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSuivant.Click
        Dim ctl As Control
        Try

            ' A field whose control was never created is not found here, so its value in
            ' oProtocole is not updated.
            For Each ctl In Me.Controls
                If ctl.Name = "txtProtValeurVar1" Then
                    'gestion txtProtValeurVar1
                    oProtocole.strProtField1Value = returnCtlValue(ctl, oProtocole.strProtField1Type)

                ElseIf ctl.Name = "txtProtValeurVar2" Then
                    'gestion txtProtValeurVar2
                    oProtocole.strProtField2Value = returnCtlValue(ctl, oProtocole.strProtField2Type)
                End If

            Next

            ' The end form is told its step before it is shown.
            frmEntryFin.dEntryStep = 5
            ' The observation combines species, quality, the photo name taken from the taxon
            ' choice form, and the protocol name plus name, type, unit and value of both fields.
            oObs = New ClsObservation(monIdEspece, monEspece, Quality, frmEntryChoixTaxon.strNomPhoto, oProtocole.strProtName,
                                      oProtocole.strProtField1Name, oProtocole.strProtField1Type, oProtocole.strProtField1Unit, oProtocole.strProtField1Value,
                                      oProtocole.strProtField2Name, oProtocole.strProtField2Type, oProtocole.strProtField2Unit, oProtocole.strProtField2Value)

            ' An existing station gets the new observation appended to it, so several observations
            ' can share one station.
            If maIndexStation <> 0 Then
                FormMain.oListObs.lstStations(maIndexStation).AddOneObjectObservation(oObs)
            Else
                ' A new station is stamped with the current time and carries position, study zone,
                ' description and both observers chosen on frmParamObservateur.
                maStation = New ClsStation(DateTime.Now, mawptname, malongitude, malatitude, monaltitude, madop, maprecision, monIdZoneEtude, maZoneEtude,
                                             madescription, frmParamObservateur.intIdObs1, frmParamObservateur.CmbObs1.Text,
                                             frmParamObservateur.intIdObs2, frmParamObservateur.CmbObs2.Text, 1)
                maStation.AddOneObjectObservation(oObs)
                ' The returned index is kept so later observations made from this form go to the
                ' same station.
                maIndexStation = FormMain.oListObs.AddOneObjectStation(maStation)
            End If
            frmEntryFin.Show()
            Me.Hide()
        Catch ex As Exception
            ' On any failure, including a control that does not match its declared type, the error
            ' text is shown in a critical message box and the form stays open.
            MsgBox(My.Resources.Images.Resources.errorOnSave + ex.Message, 16, "Pocket eRelevé")
        End Try
    End Sub
    Private Function returnCtlValue(ByVal ctl As Control, ByVal strFieldType As String) As String
        ' "Null" is returned when the control is Nothing or the type matches no case.
        Dim strValue As String = "Null"
        If Not IsNothing(ctl) Then

            Select Case strFieldType
                Case "entier"
                    Dim objField As CtlFieldInteger
                    ' Implicit cast: a control of a different class than the field type names
                    ' throws here, and the exception reaches BtnSuivant_Click.
                    objField = ctl
                    strValue = objField.TxtValue.Text
                    ' Reset after reading so the next entry starts at 0, for example a typed "12"
                    ' is returned and the box shows "0" again.
                    objField.TxtValue.Text = "0"

                Case "booleen"
                    Dim objField As CtlFieldBoolean
                    objField = ctl
                    ' The boolean value is returned as its text and the control is not reset.
                    strValue = objField.ctlvalue.ToString

                Case "texte"
                    Dim objField As CtlFieldText
                    objField = ctl
                    strValue = objField.TxtValue.Text
                    objField.TxtValue.Text = ""

                Case "liste"
                    Dim objField As CtlFieldList
                    objField = ctl

                    ' A chosen item's text is returned, otherwise "Null" is kept; the selection
                    ' then goes back to the first item when the list has any.
                    If objField.CmbValue.SelectedItem <> "" Then strValue = objField.CmbValue.SelectedItem.ToString
                    If objField.CmbValue.Items.Count > 0 Then objField.CmbValue.SelectedIndex = 0

                Case "sexCount"
                    Dim objField As CtlFieldSexCount
                    objField = ctl
                    ' The control's summary string is returned, then the female, male and unknown
                    ' counts are all set back to "0".
                    strValue = objField.ctlSummaryValue
                    objField.TxtFemaleValue.Text = "0"
                    objField.TxtMaleValue.Text = "0"
                    objField.TxtUnknownValue.Text = "0"

            End Select
        End If
        Return strValue
    End Function

    Private Sub BtnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetour.Click
        ' This form is only hidden, so its public fields and maIndexStation keep their values when
        ' it is shown again.
        frmEntryChoixTaxon.Show()
        Me.Hide()
    End Sub

    Private Sub BtnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
