' Builds a data-entry screen at run time from the field definitions of the protocol chosen in
' frmEntryChoixProtocol, and turns what is entered into an observation attached to a station. Each
' field becomes a custom control placed on a tab page, two per page, except a photo-only protocol,
' whose single control sits on the form itself. The three-letter prefix of each control's name
' (num, bol, txt, dat, lst, ls2, Pho) is the shared key that the build, reset, collect and
' teardown methods all use to recognise the control type. Entered values are packed by
' returnCtlValue, parsed by instanciateFieldValueObject into oProtocoleValues, and reused by
' getCurrentValueForCtl when the controls are rebuilt. BtnSuivant_Click then adds the observation
' either to a new station or to the one already indexed by maIndexStation.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.text
Imports System.Reflection


Namespace Pocket_eRreleve
Public Class frmEntryProtocol
    ''' <summary>
    ''' Position, species and study-zone values are set from outside this form; BtnSuivant_Click
    ''' copies the position and zone values into a new clsStation, and the species values into the
    ''' observation when several species are allowed.
    ''' </summary>
    Public malongitude As Nullable(Of Double)
    Public malatitude As Nullable(Of Double)
    Public monaltitude As Nullable(Of Double)
    Public madop As Nullable(Of Double)
    Public monEspece As String
    Public monIdEspece As Nullable(Of Int32)
    Public maprecision As Nullable(Of Double)
    Public madescription As String
    Public monIdZoneEtude As Int32
    Public maZoneEtude As String
    ''' <summary>
    ''' Passed unchanged to clsStation as the waypoint name; it stays "Null" unless another form
    ''' sets it.
    ''' </summary>
    Public mawptname As String = "Null"
    Public maStation As clsStation
    Public monObservation As clsObservation
    ''' <summary>
    ''' Index of the station inside the current protocol's observation list. It is Nothing until the
    ''' first Next click creates a station; after that, each observation is appended to that same
    ''' station.
    ''' </summary>
    Public maIndexStation As Nullable(Of Int32)
    Private maIdObs As Integer
    Public oObs As clsObservation
    Public Quality As String = "Null"
    ''' <summary>
    ''' Id of the protocol whose controls are currently built; compared on each activation to decide
    ''' whether a rebuild is needed.
    ''' </summary>
    Public lastSelectedPr As String
    Public btnOrder As Short = 1
    ''' <summary>
    ''' Created once with the form and reused: its pages are removed and re-created for each
    ''' protocol, and it is taken off and put back on the form.
    ''' </summary>
    Public Tab As New TabControl()
    ''' <summary>
    ''' Nothing until values have been collected. While it is set, the controls are built with the
    ''' saved values (see getCurrentValueForCtl) and the reset to defaults on reactivation is
    ''' skipped.
    ''' </summary>
    Public oProtocoleValues As clsProtocolValues
    ''' <summary>
    ''' Name of the form to go back to, set through the lastform property and read by
    ''' BtnRetour_Click.
    ''' </summary>
    Private m_lastform As String

    ''' <summary>
    ''' Handles both Activated and VisibleChanged, so it may run more than once for a single
    ''' display; the early exit below keeps those extra runs from rebuilding the controls.
    ''' </summary>
    Private Sub formAffichage_load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated, Me.VisibleChanged
        Try
            ' Same protocol as the one already built: the controls are kept. If no values were
            ' collected, each control is reset to its default and the first page is shown again.
            If lastSelectedPr = frmEntryChoixProtocol.selectedProtocolId Then
                Dim lastform = Fonctions.previous
                If IsNothing(oProtocoleValues) Then
                    resetFieldValue()
                    If Tab.TabPages.Count > 0 Then
                        Tab.SelectedIndex = 0
                    End If
                End If
                Exit Sub
            End If
            ' A different protocol, or the first display: the tab pages and any photo control from
            ' the previous protocol are removed before building.
            initProtocolFieldControl()

            Dim prot As clsProtocol = frmEntryChoixProtocol.olistProtocoles.Protocols(frmEntryChoixProtocol.selectedProtocolId)
            Dim nbFields As Integer = prot.ProtocolFieldsNumber
            ' Recorded before the controls are built, so the next activation with this id takes
            ' the early-exit path even if the build below throws.
            lastSelectedPr = frmEntryChoixProtocol.selectedProtocolId

            ' Only the first field is checked, to detect a protocol made of a single photo field.
            Dim fieldInfo As System.Object = prot.fields.fieldsCollection.Item(0)
            Dim fieldType As String = fieldInfo.GetType.Name.ToString
            Dim defaultValue As String = ""
            ' A one-field photo protocol gets no tab control, only the photo control placed
            ' directly on the form.
            If nbFields = 1 And fieldType = "clsFieldPhoto" Then
                Dim photoElt As clsFieldPhoto = CType(fieldInfo, clsFieldPhoto)
                Me.ajoutControlsChampsTypePhoto(photoElt.fieldId, photoElt.FieldDisplayLabel)
                Exit Sub
            End If

            Dim nbTabs As Integer = createTabControl(nbFields)


            ' 1-based order of the field among the handled fields. controlPosition(i) gives the
            ' tab page and positionInTab(i) the slot on that page; for example, i = 3 gives page
            ' 2, top slot, and i = 4 gives page 2, bottom slot.
            Dim i As Integer = 1
            For Each fieldInfo In prot.fields.fieldsCollection
                Dim fieldType2 As String = fieldInfo.GetType.Name.ToString

                ' Dispatches on the runtime class name. A field of any other class creates nothing
                ' and does not advance i, so it takes no slot.
                Select Case fieldType2
                    Case Is = "clsFieldNumeric"
                        Dim numElt As clsFieldNumeric = CType(fieldInfo, clsFieldNumeric)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        Dim defaultunk_value As String
                        ' A missing numeric default becomes "", so getCurrentValueForCtl can then
                        ' only return a previously saved value or "".
                        If IsNothing(numElt.default_value) Then
                            defaultunk_value = ""
                        Else
                            defaultunk_value = numElt.default_value.ToString
                        End If
                        defaultValue = getCurrentValueForCtl(numElt.FieldDisplayLabel, defaultunk_value)
                        ' The saved value or default goes into the control's defaultValue, while
                        ' the protocol's own default is passed as the value shown in the text box.
                        Me.ajoutControlsChampsTypeEntier(numElt.fieldId, numElt.FieldDisplayLabel, numElt.unit, pos, tabPos, CType(i, Short), numElt.maxBound, numElt.minBound, defaultValue, numElt.lastValue, defaultunk_value)
                        i += 1

                    Case Is = "clsFieldBoolean"
                        Dim boolElt As clsFieldBoolean = CType(fieldInfo, clsFieldBoolean)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        ' CStr turns the boolean default into "True" or "False", which
                        ' ajoutControlsChampsTypeBool compares against the string "True".
                        defaultValue = getCurrentValueForCtl(boolElt.FieldDisplayLabel, CStr(boolElt.default_value))
                        Me.ajoutControlsChampsTypeBool(boolElt.fieldId, boolElt.FieldDisplayLabel, pos, tabPos, CShort(i), boolElt.lastValue, defaultValue)
                        i += 1
                    Case Is = "clsFieldDate"
                        Dim dateElt As clsFieldDate = CType(fieldInfo, clsFieldDate)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        defaultValue = getCurrentValueForCtl(dateElt.FieldDisplayLabel, dateElt.default_value)
                        Me.ajoutControlsChampsTypeDate(dateElt.fieldId, dateElt.FieldDisplayLabel, pos, tabPos, CShort(i), defaultValue)
                        i += 1
                    Case Is = "clsFieldText"
                        Dim textElt As clsFieldText = CType(fieldInfo, clsFieldText)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        defaultValue = getCurrentValueForCtl(textElt.FieldDisplayLabel, textElt.default_value)
                        ' The shown text is passed as "", so the box starts empty; the saved or
                        ' default value is only stored as the control's defaultValue.
                        Me.ajoutControlsChampsTypeTexte(textElt.fieldId, textElt.FieldDisplayLabel, pos, tabPos, CShort(i), defaultValue, textElt.lastValue, "")
                        i += 1

                    Case Is = "clsFieldList"
                        Dim listElt As clsFieldList = CType(fieldInfo, clsFieldList)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        Dim listValues As String
                        Dim defaultValueList As String
                        ' Item labels are joined into one ';'-separated string; for example,
                        ' labels "A", "B" and "C" give "A;B;C", and no items give "".
                        Dim nbitems As Short = CType(listElt.items.Count, Short)
                        If nbitems > 0 Then
                            listValues = listElt.items(0).label
                            For j As Short = 1 To nbitems - 1
                                listValues &= ";" & listElt.items(j).label
                            Next
                        Else
                            listValues = ""
                        End If
                        ' defaultItem must be set. Otherwise reading its label throws, and the
                        ' outer Catch stops the build at this field.
                        defaultValue = getCurrentValueForCtl(listElt.FieldDisplayLabel, listElt.defaultItem.label)
                        Me.ajoutControlsChampsTypeListe(listElt.fieldId, listElt.FieldDisplayLabel, listValues, pos, tabPos, CShort(i), listElt.lastValue, defaultValue)
                        i += 1
                    Case Is = "clsFieldGroup"
                        Dim listgroupElt As clsFieldGroup = CType(fieldInfo, clsFieldGroup)
                        Dim pos As Short = Me.controlPosition(i)
                        Dim tabPos As Short = positionInTab(i)
                        Dim listValues1 As String
                        Dim listValues2 As String
                        Dim nbitems1 As Short = CType(listgroupElt.items1.Count, Short)
                        If nbitems1 > 0 Then
                            listValues1 = listgroupElt.items1(0).label
                            For j As Short = 1 To nbitems1 - 1
                                listValues1 &= ";" & listgroupElt.items1(j).label
                            Next
                        Else
                            listValues1 = ""
                        End If
                        Dim nbitems2 As Short = CType(listgroupElt.items2.Count, Short)
                        If nbitems2 > 0 Then
                            listValues2 = listgroupElt.items2(0).label
                            For j As Short = 1 To nbitems2 - 1
                                listValues2 &= ";" & listgroupElt.items2(j).label
                            Next
                        Else
                            listValues2 = ""
                        End If

                        ' The two default labels are joined with a space, the same form that
                        ' returnCtlValue produces for a two-list control, so a saved value and a
                        ' default look alike.
                        defaultValue = getCurrentValueForCtl(listgroupElt.FieldDisplayLabel, listgroupElt.default_item1.label & " " & listgroupElt.default_item2.label)
                        Me.ajoutControlsChampsTypeDeuxListes(listgroupElt.fieldId, listgroupElt.FieldDisplayLabel, listValues1, listValues2, pos, tabPos, CShort(i), defaultValue)
                        i += 1
                End Select
            Next
        Catch ex As Exception
            ' Any failure shows one generic message, and the fields after the failing one are not
            ' built.
            MsgBox("Form load error")
        End Try
    End Sub

    Public Sub initProtocolFieldControl()
        'supression des contrôles existant
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim cont As Control
        For i = 0 To Tab.TabPages.Count - 1
            For Each cont In Tab.Controls(i).Controls
                Tab.Controls.Remove(cont)
            Next
        Next
        'suppression des onglets existants 

        For i = Tab.TabPages.Count - 1 To 0 Step -1
            ' Pages are removed from the last index down, so each removal leaves the indexes still
            ' to visit unchanged.
            Tab.TabPages.RemoveAt(i)
        Next

        ' The tab control is taken off the form here; createTabControl adds it back.
        Me.Controls.Remove(Tab)

        ' Walks the form's controls backwards so that removing one does not skip the next. This
        ' removes the photo control, which lives on the form rather than in a tab page.
        For j = Me.Controls.Count - 1 To 0 Step -1
            cont = Me.Controls(j)
            Dim Name As String = cont.Name
            ' Every control on the form needs a name of at least three characters here, since
            ' Substring(0, 3) throws on shorter names.
            If Name.Substring(0, 3) = "Pho" Then
                Me.Controls.Remove(cont)
            End If
        Next
        Me.btnOrder = 1
    End Sub

    Public Function createTabControl(ByVal nbFields As Short) As Short
        ''dimensionnement du Tab
        Tab.Size = New System.Drawing.Size(240, 224)
        Tab.Anchor = AnchorStyles.None
        Tab.Location = New Point(0, 22)

        ' One page per two fields, rounded up; for example, 5 fields give 3 pages: p_1, p_2 and
        ' p_3.
        Dim nbTab As Integer = Me.controlPosition(nbFields)
        ''création d'un onglet
        For i As Integer = 1 To nbTab
            Dim TabPage As New TabPage()
            TabPage.Text = "p_" & i

            TabPage.Name = "page " & i

            Tab.Controls.Add(TabPage)

        Next
        ' The tab control is added again on each build; initProtocolFieldControl must have removed
        ' it first.
        Me.Controls.Add(Tab)
        Return CType(nbTab, Short)

    End Function


    ''' <summary>
    ''' Returns order / 2 rounded up, which is the 1-based page number for a field order.
    ''' </summary>
    Public Function controlPosition(ByVal order As Short) As Short
        Dim y As Double = order / 2
        ' CType to Int32 rounds halves to the even integer, so it can round up or down. The +1 is
        ' added only when it rounded down, giving the ceiling either way. For example, order 3
        ' gives y = 1.5, which rounds to 2, so 2 is returned; order 5 gives 2.5, which rounds to
        ' 2, so 3 is returned.
        If CType(y, Int32) < y Then
            Return CType(y, Int32) + 1
        Else
            Return CType(y, Int32)
        End If

    End Function

    ''' <summary>
    ''' Odd orders return slot 1 (top) and even orders return slot 2 (bottom).
    ''' </summary>
    Public Function positionInTab(ByVal order As Short) As Short
        Dim x As Double = CType(order, Double)
        ' Floor(x / 2) * 2 equals x only for even x; for example, x = 4 gives 4 and returns 2,
        ' while x = 5 gives 4 and returns 1.
        Dim ord As Double = Math.Floor(CType(x / 2, Double)) * 2
        If ord - CType(x, Double) = 0 Then
            Return 2
        Else
            Return 1
        End If
    End Function

    Public Sub ajoutControlsChampsTypeEntier(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal strUnit As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, ByVal max As Nullable(Of Decimal), ByVal min As Nullable(Of Decimal), ByVal defautvalue As String, ByVal lastValue As Boolean, Optional ByVal value As String = "")
        Try
            Dim intCtl As New CtlFieldInteger
            intCtl.max = max
            intCtl.min = min
            Dim posI As Short

            ' Slot 1 is placed at y = 10 and slot 2 at y = 105, which stacks two controls on each
            ' page.
            If fieldPosition = 1 Then
                posI = 105 - 95
            Else
                posI = 105
            End If

            ' A label of "Null" means the control is not added to any page.
            If strNomVariable <> "Null" Then
                ' The "num" prefix identifies the control type in returnCtlValue and
                ' resetFieldValue; the field id is appended after it.
                intCtl.Name = "numProt" & intIdVariable
                intCtl.Location = New System.Drawing.Point(11, posI)
                intCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
                intCtl.TxtFieldName.Text = strNomVariable
                intCtl.txtIdField.Text = intIdVariable.ToString
                intCtl.defaultValue = defautvalue
                ' An empty unit or a unit of "Null" leaves the unit box as the control sets it.
                If strUnit <> "" And strUnit <> "Null" Then
                    intCtl.TxtValUnit.Text = strUnit
                End If
                intCtl.lastValue = lastValue
                ' numOnglet is the 1-based page number from controlPosition, so it is reduced by 1
                ' to index the page.
                Me.Tab.Controls(numOnglet - 1).Controls.Add(intCtl)

            End If
            If value <> "" Then
                intCtl.TxtValue.Text = value
            End If
        Catch ex As Exception
            MsgBox("erreur dans le type de variable")

        End Try
    End Sub


    Private Sub ajoutControlsChampsTypeBool(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, ByVal lastValue As Boolean, Optional ByVal value As String = "")
        Dim BoolCtl As New CtlFieldBoolean
        Dim posI As Short
        If fieldPosition = 1 Then
            posI = 105 - 95
        Else
            posI = 105
        End If
        If strNomVariable <> "Null" Then
            ' The "bol" prefix marks a boolean control; this one is suffixed with the label, not
            ' the field id.
            BoolCtl.Name = "bolProt" & strNomVariable
            BoolCtl.Location = New System.Drawing.Point(11, posI)
            BoolCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
            BoolCtl.TxtFieldName.Text = strNomVariable
            BoolCtl.txtIdField.Text = intIdVariable.ToString
            BoolCtl.lastValue = lastValue
            ' Any non-empty value other than exactly "True" gives False; an empty value leaves the
            ' control's initial state.
            If value <> "" Then
                If value = "True" Then
                    BoolCtl.ctlvalue = True
                Else
                    BoolCtl.ctlvalue = False
                End If
            End If
            Me.Tab.Controls(numOnglet - 1).Controls.Add(BoolCtl)
        End If

    End Sub

    Private Sub ajoutControlsChampsTypeTexte(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, ByVal defaultvalue As String, ByVal lastValue As Boolean, Optional ByVal value As String = "")
        Dim TextCtl As New CtlFieldText
        Dim posI As Short
        If fieldPosition = 1 Then
            posI = 105 - 95
        Else
            posI = 105
        End If
        If strNomVariable <> "Null" Then
            ' The "txt" prefix makes instanciateFieldValueObject read the label and id from the
            ' end, which lets a text value contain ';'.
            TextCtl.Name = "txtProtValeurVar" & numControl
            TextCtl.Location = New System.Drawing.Point(11, posI)
            TextCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
            TextCtl.SendToBack()
            TextCtl.TxtFieldName.Text = strNomVariable
            TextCtl.txtIdField.Text = intIdVariable.ToString
            TextCtl.defaultValue = defaultvalue
            TextCtl.lastValue = lastValue
            If value <> "" Then
                TextCtl.TxtValue.Text = value
            End If
            Me.Tab.Controls(numOnglet - 1).Controls.Add(TextCtl)
        End If

    End Sub
    Public Sub ajoutControlsChampsTypeListe(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal listeValeurs As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, ByVal lastValue As Boolean, Optional ByVal value As String = "")
        Dim ListCtl As New CtlFieldList
        Dim posI As Short
        If fieldPosition = 1 Then
            posI = 105 - 95
        Else
            posI = 105
        End If
        If strNomVariable <> "Null" Then
            ' The "lst" prefix marks a single-list control; the ';'-joined labels and the saved or
            ' default value are handed to the control.
            ListCtl.Name = "lstProtValeurVar" & numControl
            ListCtl.Location = New System.Drawing.Point(11, posI)
            ListCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
            ListCtl.TxtFieldName.Text = strNomVariable
            ListCtl.txtIdField.Text = intIdVariable.ToString


            ListCtl.insertComboboxValue(listeValeurs, 0, value)
            ListCtl.lastValue = lastValue
            Me.Tab.Controls(numOnglet - 1).Controls.Add(ListCtl)
        End If
        
    End Sub
     Public Sub ajoutControlsChampsTypePhoto(ByVal intIdVariable As Integer, ByVal strNomVariable As String)
        Dim PhotoCtl As New CtlFieldPhoto
        Dim posI As Short
        ' Fixed position on the form itself, since a photo protocol has no tab pages.
        posI = 40 - 10
        If strNomVariable <> "Null" Then
            ' The "Pho" prefix is how initProtocolFieldControl finds this control to remove it.
            PhotoCtl.Name = "PhoProtValeurVar"
            PhotoCtl.Location = New System.Drawing.Point(11, posI)
            PhotoCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
            PhotoCtl.PhotoFieldName.Text = strNomVariable
            PhotoCtl.txtIdField.Text = intIdVariable.ToString
            Me.Controls.Add(PhotoCtl)
        End If
    End Sub
    Public Sub ajoutControlsChampsTypeDeuxListes(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal listeValeurs1 As String, ByVal listeValeurs2 As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, Optional ByVal value As String = "")
        Dim List2Ctl As New CtlField2Lists2
        Dim posI As Short
        If fieldPosition = 1 Then
            posI = 105 - 95
        Else
            posI = 105
        End If
        If strNomVariable <> "Null" Then
            ' The "ls2" prefix marks a two-list control in returnCtlValue and resetFieldValue.
            List2Ctl.Name = "ls2ProtValeurVar" & numControl
            List2Ctl.Location = New System.Drawing.Point(11, posI)
            List2Ctl.Anchor = System.Windows.Forms.AnchorStyles.Top
            List2Ctl.TxtFieldName.Text = strNomVariable
            List2Ctl.insertComboboxValue(listeValeurs1, listeValeurs2, value)

            List2Ctl.txtIdField.Text = intIdVariable.ToString
            Me.Tab.Controls(numOnglet - 1).Controls.Add(List2Ctl)
        End If
    End Sub

    Private Sub ajoutControlsChampsTypeDate(ByVal intIdVariable As Integer, ByVal strNomVariable As String, ByVal numOnglet As Short, ByVal fieldPosition As Short, ByVal numControl As Short, Optional ByVal value As String = "")
        Dim DateCtl As New CtlFieldTime
        Dim posI As Short
        If fieldPosition = 1 Then
            posI = 105 - 95
        Else
            posI = 105
        End If
        If strNomVariable <> "Null" Then
            ' The "dat" prefix marks a date/time control; its value goes into TxtTimeValue.
            DateCtl.Name = "datProtValeurVar" & numControl
            DateCtl.Location = New System.Drawing.Point(11, posI)
            DateCtl.Anchor = System.Windows.Forms.AnchorStyles.Top
            DateCtl.SendToBack()
            DateCtl.TxtFieldName.Text = strNomVariable
            DateCtl.txtIdField.Text = intIdVariable.ToString
            If value <> "" Then
                DateCtl.TxtTimeValue.Text = value
            End If
            Me.Tab.Controls(numOnglet - 1).Controls.Add(DateCtl)
        End If

    End Sub
    ''' <summary>
    ''' Packs a control's value as "value;label;id", which instanciateFieldValueObject splits on
    ''' ';'. The label may not contain ';', or the id is read from the wrong part. A text value
    ''' may, since a text control's label and id are read from the end.
    ''' "Null" is returned for Nothing or any unknown prefix, and the caller skips it.
    ''' </summary>
    Private Function returnCtlValue(ByVal ctl As Control) As String
        Dim strCtlName As String

        Dim total As String = "Null"
        If Not (IsNothing(ctl)) Then

            strCtlName = ctl.Name
            ' Controls with names shorter than three characters make Substring throw here.
            Dim typeControl As String = strCtlName.Substring(0, 3)
            Select Case typeControl
                Case Is = "num"
                    Dim CtlInt As CtlFieldInteger = CType(ctl, CtlFieldInteger)
                    total = CtlInt.TxtValue.Text & ";" & CtlInt.TxtFieldName.Text & ";" & CtlInt.txtIdField.Text
                Case Is = "bol"
                    Dim CtlBool As CtlFieldBoolean = CType(ctl, CtlFieldBoolean)
                    total = CtlBool.ctlvalue.ToString & ";" & CtlBool.TxtFieldName.Text & ";" & CtlBool.txtIdField.Text
                Case Is = "txt"
                    Dim CtltxtValue As CtlFieldText = CType(ctl, CtlFieldText)
                    Dim tstring As String
                    tstring = CtltxtValue.TxtValue.Text
                    If tstring <> "" Then
                        tstring = tstring.Replace(ControlChars.NewLine, " ")
                        tstring = tstring.Trim
                    End If
                    total = tstring & ";" & CtltxtValue.TxtFieldName.Text & ";" & CtltxtValue.txtIdField.Text
                Case Is = "dat"
                    Dim CtlDate As CtlFieldTime = CType(ctl, CtlFieldTime)
                    total = CtlDate.TxtTimeValue.Text & ";" & CtlDate.TxtFieldName.Text & ";" & CtlDate.txtIdField.Text
                Case Is = "lst"
                    Dim CtlInt As CtlFieldList = CType(ctl, CtlFieldList)
                    If CtlInt.CmbValue.SelectedItem <> "" Then
                        total = CtlInt.CmbValue.SelectedItem.ToString & ";" & CtlInt.TxtFieldName.Text & ";" & CtlInt.txtIdField.Text
                    Else
                        ' This produces four parts, for example "Null;Lbl;5;5". Because non-text
                        ' controls are parsed with n = 3, the value is "Null", the name is "Lbl",
                        ' the id is 5, and the fourth part is ignored.
                        total = "Null;" & CtlInt.TxtFieldName.Text & ";" & CtlInt.txtIdField.Text & ";" & CtlInt.txtIdField.Text
                    End If
                Case Is = "ls2"
                    Dim CtlInt As CtlField2Lists2 = CType(ctl, CtlField2Lists2)


                    If CtlInt.CmbValue1.SelectedItem <> "" And CtlInt.CmbValue2.SelectedItem <> "" Then

                        ' The two selections are joined with a space, for example "X Y;Lbl;5".
                        total = CtlInt.CmbValue1.SelectedItem.ToString & " " & CtlInt.CmbValue2.SelectedItem.ToString & ";" & CtlInt.TxtFieldName.Text & ";" & CtlInt.txtIdField.Text

                    Else
                        total = "Null;" & CtlInt.TxtFieldName.Text & ";" & CtlInt.txtIdField.Text
                    End If
            End Select
        End If
        Return total
    End Function

    Private Sub BtnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSuivant.Click
        Dim total As String = ""
        Try
            ' A photo protocol goes straight back to the protocol choice, with no values collected
            ' and no observation created.
            If frmEntryChoixProtocol.selectedProtocolId = "Photo" Then
                frmEntryChoixProtocol.Show()
                Me.Hide()
                Exit Try
            End If

            ' Rebuilds oProtocoleValues from the controls now on screen, before it is handed to
            ' the observation.
            instanciateFieldValueObject()
            ' With several species allowed, the observation carries the species id and name, and
            ' the end screen offers to enter another species.
            If frmEntryChoixProtocol.multiSpecies Then
                oObs = New clsObservation(monIdEspece, monEspece, "null", "null", Me.oProtocoleValues.fieldsValues)
                frmEntryFin.btnNvEspèce.Visible = True
            Else
                oObs = New clsObservation(Me.oProtocoleValues.fieldsValues)
                frmEntryFin.btnNvEspèce.Visible = False
            End If

            ' A station already exists for this entry session: the observation is appended to it
            ' in the current protocol's list.
            If Not IsNothing(maIndexStation) Then
                CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), clsListObservations).lstStations(CType(maIndexStation, Integer)).AddOneObjectObservation(oObs)
            Else
                ' First observation: a station is created with the current time, the position
                ' fields, and the observer and project chosen in frmParamObservateur.
                maStation = New clsStation(DateTime.Now, mawptname, malongitude, malatitude, monaltitude, madop, maprecision, monIdZoneEtude, maZoneEtude, madescription, frmParamObservateur.intIdObs1, frmParamObservateur.CmbObs1.Text, frmParamObservateur.intIdProj, frmParamObservateur.CmbProj.Text, 1)
                maStation.AddOneObjectObservation(oObs)

                ' The per-protocol observation list is created on first use for this protocol id.
                If Not (oProtocolsCurrentListObs.ContainsKey(frmEntryChoixProtocol.selectedProtocolId)) Then
                    oProtocolsCurrentListObs.Add(frmEntryChoixProtocol.selectedProtocolId, New clsListObservations)
                End If

                ' The returned index is kept, so later Next clicks add to this same station
                ' instead of creating another.
                maIndexStation = CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), clsListObservations).AddOneObjectStation(maStation)
            End If

            frmEntryFin.Show()
            Me.Hide()
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnSave & ex.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub BtnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetour.Click
        Try
            ' Values are saved before leaving, so that on return oProtocoleValues is set, the
            ' reset is skipped, and rebuilt controls show these values.
            instanciateFieldValueObject()
            Dim lastform As String = m_lastform
            ' An unknown or empty lastform shows no other form, but this form is still hidden.
            Select Case lastform
                Case Is = "frmEntryGPS"
                    frmEntryGPS.Show()
                Case Is = "frmEntryChoixTaxon"
                    frmEntryChoixTaxon.Show()
                Case Is = "frmEntryChoixSite"
                    frmEntryChoixSite.Show()
            End Select
            Me.Hide()
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnSave & ex.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub instanciateFieldValueObject()
        Dim i As Integer
        Dim j As Short = 0

        ' Earlier values are discarded; the list is always rebuilt from the controls on screen.
        If Not (IsNothing(Me.oProtocoleValues)) Then
            Me.oProtocoleValues = Nothing
        End If
        Me.oProtocoleValues = New clsProtocolValues


        Dim ret As String
        Dim fieldType As Short
        Dim fieldName As String
        Dim fieldValue As String

        ' Pages are read from the last to the first, so fieldsValues lists later pages first.
        For i = Tab.TabPages.Count - 1 To 0 Step -1
            For Each cont As Control In Tab.Controls(i).Controls
                ret = returnCtlValue(cont)
                If ret <> "Null" Then
                    Dim parts As String() = ret.Split(";"c)
                    Dim n As Integer = 3
                    ' For text, the label and id are the last two parts and everything before them
                    ' is the value. For example, "a;b;Note;7" gives value "a;b", name "Note" and
                    ' id 7. Other types use the first three parts only.
                    If cont.Name.Substring(0, 3) = "txt" Then n = parts.Length
                    fieldValue = String.Join(";", parts, 0, n - 2)
                    fieldName = parts(n - 2)
                    ' The id is parsed as a Short; a non-numeric id throws, and the calling
                    ' button's Catch shows it.
                    fieldType = CType(parts(n - 1), Short)
                    Dim field As New clsProtocolFieldValue(fieldType, fieldName, fieldValue)

                    Me.oProtocoleValues.fieldsValues.Add(field)
                    j = j + 1
                End If
            Next
        Next
    End Sub

    Private Sub BtnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub Keyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Keyboard.Click
        Fonctions.ClSIP.ChangeState()
    End Sub

    Private Sub CtlLightGPSTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub

    Public Property lastform() As String
        Get
            Return m_lastform
        End Get
        Set(ByVal value As String)
            m_lastform = value
        End Set
    End Property
    ''' <summary>
    ''' Looks up a saved value by display label, taking the first match. An empty or missing saved
    ''' value falls back to the default; for example, saved "" with default "3" gives "3", while
    ''' saved "5" gives "5".
    ''' </summary>
    Private Function getCurrentValueForCtl(ByVal strFieldName As String, ByVal defaultValue As String) As String
        Dim oprotocolvalue As clsProtocolFieldValue
        Dim value As String = ""
        If Not IsNothing(Me.oProtocoleValues) Then
            Dim i As Integer = 0
            For i = 0 To (Me.oProtocoleValues.fieldsValues.Count - 1)
                If Me.oProtocoleValues.fieldsValues(i).fieldName = strFieldName Then
                    value = Me.oProtocoleValues.fieldsValues(i).fieldValue
                    Exit For
                End If
            Next
        End If
        If value = "" And defaultValue <> "" Then
            value = defaultValue
        End If

        Return value
    End Function
    Private Sub resetFieldValue()
        Dim i As Integer
        Dim ctltabpage As System.Windows.Forms.TabPage
        Dim strCtlName As String
        Dim CtlName As String

        Try
            For i = Tab.TabPages.Count - 1 To 0 Step -1
                For Each cont As Control In Tab.Controls(i).Controls
                    If Not (IsNothing(cont)) Then
                        ' Controls with names of three characters or fewer are skipped; each
                        ' recognised control restores its own default through setDefaultvalue.
                        If cont.Name.Length > 3 Then
                            strCtlName = cont.Name
                            CtlName = strCtlName.Substring(0, 3)
                            Select Case CtlName
                                Case Is = "num"
                                    Dim CtlInt As CtlFieldInteger = CType(cont, CtlFieldInteger)
                                    CtlInt.setDefaultvalue()

                                Case Is = "bol"
                                    Dim CtlBool As CtlFieldBoolean = CType(cont, CtlFieldBoolean)
                                    CtlBool.setDefaultvalue()
                                Case Is = "txt"
                                    Dim CtltxtValue As CtlFieldText = CType(cont, CtlFieldText)
                                    CtltxtValue.setDefaultvalue()
                                Case Is = "dat"
                                    Dim CtlDate As CtlFieldTime = CType(cont, CtlFieldTime)
                                    CtlDate.setDefaultvalue()
                                Case Is = "lst"
                                    Dim CtlInt As CtlFieldList = CType(cont, CtlFieldList)
                                    CtlInt.setDefaultvalue()
                                Case Is = "ls2"
                                    Dim CtlInt As CtlField2Lists2 = CType(cont, CtlField2Lists2)
                                    CtlInt.setDefaultvalue()
                            End Select
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox("Error reset : " & ex.Message)
        End Try

    End Sub

    Private Sub frmEntryProtocol_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        ' Records this form as the previous one each time it gets focus or is activated.
        Fonctions.previous = Me.Name
    End Sub
End Class
End Namespace
