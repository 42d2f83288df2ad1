' Drives the screen that assigns each of fourteen selections to slot and product check boxes on a
' Cis500 form. On load and on each show it takes the shared data object from the parent form, sets
' the price labels and tooltips, and reads the stored values. Each selection's assignment is kept
' in Schachtzuordnung(level, selection) as a string of two-digit control tab indexes. Clicking a
' selection decodes that string into checked boxes in fraZuwahl and fraProdukte, and SchachtClick
' encodes the checked boxes back into it. Display texts sit in StrDisplaybezeichnung at the text
' box's TabIndex plus 15 per level. Changes go through DataCompare, and leaving the control calls
' DataSave; Load must run before a show to trigger the one-time setup.
Imports FehlerMeldung.Fehler
Imports BasisModul.clsTypDeklarationen

Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' WithEvents lets handlers in this class bind to the print document's events through Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

#Region " leave "

    ''' <summary>
    ''' Runs when the control loads. If it is hosted on a Cis500 form, it sets boolFrameNewStart so
    ''' that the next VisibleChanged does its one-time setup, and it caches the form's data object
    ''' in m_IData. Any exception is reported to the developer and the control disposes itself.
    ''' </summary>
    Private Sub ZuordnungCis500_14Wahlen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Application.DoEvents()

            If TypeOf Me.ParentForm Is Cis500 Then

                boolFrameNewStart = True

                Dim objCis500 As Cis500 = CType(Me.ParentForm, Cis500)

                If Not objCis500 Is Nothing Then
                    m_IData = objCis500.getDataObj()
                End If

            End If
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToDeveloper, "KeinAutomat", exp.Message, exp.StackTrace)
            Me.Dispose()
        End Try
    End Sub

#End Region

#Region " Visible "

    ''' <summary>
    ''' Acts only when the control becomes visible; hiding it does nothing. The data object is
    ''' fetched again on every show and passed to CisTyp before the stored values are read, so each
    ''' show starts from the parent form's current data.
    ''' </summary>
    Private Sub ZuordnungCis500_14Wahlen1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try

            If Me.Visible = True Then
                InputLog("Start ZuordnungCis500")
                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor

                fraAnwahlgesamt.Focus()

                If TypeOf Me.ParentForm Is Cis500 Then
                    Dim objCis500 As Cis500 = CType(Me.ParentForm, Cis500)

                    If Not objCis500 Is Nothing Then
                        m_IData = objCis500.getDataObj()
                        CisTyp(m_IData)
                        Application.DoEvents()

                        ' Under Eva6_1 the first price option is labelled as a cash price and the
                        ' two price-list options replace PriceB. Otherwise PriceA and PriceB are
                        ' shown and the price lists are hidden.
                        If EvaState = newEvaState.Eva6_1 Then
                            If CountryCode = "Deutsch" Then
                                optPreisA.Text = "Barpreis"
                            Else
                                optPreisA.Text = "Cash price"
                            End If
                            optPreisliste1.Visible = True
                            optPreisliste2.Visible = True
                            optPreisB.Visible = False
                        Else
                            If CountryCode = "Deutsch" Then
                                optPreisA.Text = "PreisA"
                            Else
                                optPreisA.Text = "PriceA"
                            End If
                            optPreisliste1.Visible = False
                            optPreisliste2.Visible = False
                            optPreisB.Visible = True
                        End If

                        ' Checking PriceA on every show resets the price choice to the first
                        ' option, whatever was chosen before the control was hidden.
                        optPreisA.Checked = True

                        ZuordnungWerteLesen()
                        ToolTipSchächte()
                        ' One-time setup after each Load. The flag is cleared first, so later
                        ' shows skip this block until Load sets it again.
                        If boolFrameNewStart = True Then
                            boolFrameNewStart = False

                            UmToolTips()
                            chkUm2.Checked = False
                            chkUm1.Checked = False

                            ' With a CountryCode other than Deutsch or Englisch, strEbene stays
                            ' empty and the frame caption shows only a colon.
                            Dim strEbene As String = ""
                            If CountryCode = "Deutsch" Then
                                strEbene = "Ebene 1"
                            ElseIf CountryCode = "Englisch" Then
                                strEbene = "Section 1"
                            End If
                            fraSchacht.Text = strEbene & ":"
                            lblEbene.Text = strEbene
                            EinstellungenWahlen()
                            ToolTipSchächte()

                            ' Tooltips number the selections from 1 using the tab index, so a
                            ' control with TabIndex 0 shows as Wahl 1 or Selection 1.
                            For Each ctrl As Control In fraAnwahl.Controls
                                If TypeOf ctrl Is UserControl Then
                                    Dim objUser As UserControl = CType(ctrl, UserControl)
                                    Dim TabIndex As Integer = objUser.TabIndex
                                    If CountryCode = "Deutsch" Then
                                        ToolTipInfo.SetToolTip(objUser, "Wahl " & TabIndex + 1)
                                    ElseIf CountryCode = "Englisch" Then
                                        ToolTipInfo.SetToolTip(objUser, "Selection " & TabIndex + 1)
                                    End If
                                End If
                            Next ctrl
                            ' The display text boxes in Panel7 get tooltips numbered the same way,
                            ' from TabIndex + 1.
                            For Each objControl As Control In Panel7.Controls
                                If TypeOf objControl Is TextBox Then
                                    Dim objTextBox As TextBox = CType(objControl, TextBox)
                                    Dim TabIndex As Integer = objTextBox.TabIndex
                                    If CountryCode = "Deutsch" Then
                                        ToolTipInfo.SetToolTip(objTextBox, "Displaytext für Wahl " & TabIndex + 1)
                                    ElseIf CountryCode = "Englisch" Then
                                        ToolTipInfo.SetToolTip(objTextBox, "Display text for selection " & TabIndex + 1)
                                    End If
                                End If
                            Next objControl
                            UmToolTips()
                        End If
                    End If
                End If
                ' The wait cursor is reset only on the normal path; on an exception the control is
                ' disposed instead.
                Me.Cursor = Cursors.Default
            End If
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToDeveloper, "KeinAutomat", exp.Message, exp.StackTrace)
            Me.Dispose()
        End Try


    End Sub

#End Region

#Region " procedures "

    ''' <summary>
    ''' Leaving the control writes the edited assignments back through DataSave. A failure is shown
    ''' to the user and logged, and the control is not disposed, unlike in the Load and
    ''' VisibleChanged handlers.
    ''' </summary>
    Public Sub ZuordnungCis500_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave

        Try

            InputLog("Ende ZuordnungCis50_14")
            DataSave()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Clears boolAllePreiseÄndern and boolÄnderungsabfrage whenever focus leaves Preise, so a
    ''' later visit starts with both flags false.
    ''' </summary>
    Public Sub Preise_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preise.Leave
        Try
            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Shared click handler for the fourteen selection controls. It resets every slot and product
    ''' box, greys the previously clicked selection and highlights the clicked one. It then decodes
    ''' the stored assignment of that selection on the current level and checks the matching boxes.
    ''' The display preview is refreshed even when Zuordnung is hidden.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles optAnwahl1.Click, optAnwahl2.Click, optAnwahl3.Click, optAnwahl4.Click, optAnwahl5.Click, optAnwahl6.Click, optAnwahl7.Click, optAnwahl8.Click, _
            optAnwahl9.Click, optAnwahl10.Click, optAnwahl11.Click, optAnwahl12.Click, optAnwahl13.Click, optAnwahl14.Click

        Try

            If Zuordnung.Visible = True Then
                Auswahlbetätigt = True

                For Each ctrl As Control In fraZuwahl.Controls
                    If TypeOf ctrl Is CheckBox Then
                        Dim cb As CheckBox = CType(ctrl, CheckBox)
                        If Not cb.Text = Nothing Then
                            ' Boxes with tab index 75, 76, 78 or 81 are enabled only when
                            ' MitBecherwerk is exactly 2. Box 79 is enabled whenever MitBecherwerk
                            ' is non-zero. A box without text is disabled.
                            If cb.TabIndex = 75 Or cb.TabIndex = 76 Or cb.TabIndex = 78 Or cb.TabIndex = 81 Then
                                If CType(m_IData("MitBecherwerk").m_strValue, Double) = 2 Then
                                    cb.Enabled = True
                                Else
                                    cb.Enabled = False
                                End If
                            ElseIf cb.TabIndex = 79 Then
                                If Not CType(m_IData("MitBecherwerk").m_strValue, Double) = 0 Then
                                    cb.Enabled = True
                                Else
                                    cb.Enabled = False
                                End If
                            Else
                                cb.Enabled = True
                            End If
                        Else
                            cb.Enabled = False
                        End If
                        ' Every box is unchecked and uncoloured before the stored assignment is
                        ' applied, so no state from the previous selection remains.
                        cb.BackColor = SystemColors.Control
                        cb.Checked = False
                    End If
                Next ctrl

                For Each ctrl As Control In fraProdukte.Controls
                    If TypeOf ctrl Is CheckBox Then
                        Dim cb As CheckBox = CType(ctrl, CheckBox)
                        If Not cb.Text = Nothing Then
                            cb.Enabled = True
                        Else
                            cb.Enabled = False
                        End If
                        cb.BackColor = SystemColors.Control
                        cb.Checked = False
                    End If
                Next ctrl

                For Each ctrl As Control In fraAnwahl.Controls
                    If TypeOf ctrl Is UserControl Then
                        Dim UC As UserControl = CType(ctrl, UserControl)
                        ' The selection clicked last time (LetzterIndex) turns grey to mark it as
                        ' visited. When LetzterIndex is empty, nothing is greyed.
                        If Not LetzterIndex = Nothing Then
                            If UC.TabIndex = LetzterIndex Then
                                UC.BackColor = Color.Gray
                            End If
                        End If
                    End If
                Next


                Dim i As Integer

                ' sender is late-bound. Its TabIndex becomes the selection number, which also
                ' indexes Schachtzuordnung, and LetzterIndex keeps it for greying on the next
                ' click.
                Wahlnummer = CInt(sender.TabIndex)
                LetzterIndex = CStr(Wahlnummer)
                sender.Backcolor = Color.YellowGreen

                Dim Zeile As Integer = ErmittleEbene()

                Dim strSchacht As String = Schachtzuordnung(Zeile, Wahlnummer)
                ' The assignment string is a run of two-digit codes, and iSchacht is the index of
                ' the last code. Example: "031520" has length 6, so iSchacht = (6-2)/2 = 2 and the
                ' codes are "03", "15" and "20".
                Dim iSchacht As Integer = CInt((strSchacht.Length - 2) / 2.0#)
                Dim strSchachtarray(iSchacht) As String
                Dim p As Integer
                i = 1
                For p = 0 To iSchacht
                    strSchachtarray(p) = strSchacht.Substring(p * 2, 2)
                    Dim strSchachtCheck As Integer = CInt(Int(strSchachtarray(p)))
                    ' Codes below 15 or from 75 up name boxes in fraZuwahl, which are enabled here
                    ' even if the reset above disabled them. Codes 15 to 74 name product boxes in
                    ' fraProdukte. The placeholder "00" decodes to 0 and so matches only a
                    ' fraZuwahl box with TabIndex 0, if one exists.
                    If strSchachtCheck < 15 Or strSchachtCheck >= 75 Then
                        For Each ctrl As Control In fraZuwahl.Controls
                            If TypeOf ctrl Is CheckBox Then
                                Dim cb As CheckBox = CType(ctrl, CheckBox)
                                If strSchachtCheck = cb.TabIndex Then
                                    cb.Enabled = True
                                    cb.Checked = True
                                    cb.BackColor = Color.Yellow
                                End If
                            End If
                        Next ctrl
                    Else
                        For Each ctrl As Control In fraProdukte.Controls
                            If TypeOf ctrl Is CheckBox Then
                                Dim cb As CheckBox = CType(ctrl, CheckBox)
                                If strSchachtCheck = cb.TabIndex Then
                                    cb.Checked = True
                                    cb.BackColor = Color.Yellow
                                    ' When several product codes are stored, ProduktSelection ends
                                    ' up as the index of the last one matched.
                                    ProduktSelection = CInt(SelectProduktIndex(cb.TabIndex))
                                End If
                            End If
                        Next ctrl
                    End If
                    i = i + 2
                Next
            End If
            DisplayanzeigeAutomat()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' When a display text box loses focus, its entry for the current level is compared with the
    ''' stored one. Levels 0 to 3 add 0, 15, 30 or 45 to the index, so TabIndex 3 on level 2 gives
    ''' index 33. Any other level value leaves the offset at 0.
    ''' </summary>
    Private Sub txtWahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtWahl1.Leave, txtWahl2.Leave, txtWahl3.Leave, txtWahl4.Leave, txtWahl5.Leave, txtWahl6.Leave, txtWahl7.Leave, txtWahl8.Leave, _
        txtWahl9.Leave, txtWahl10.Leave, txtWahl11.Leave, txtWahl12.Leave, txtWahl13.Leave, txtWahl14.Leave

        Try

            Dim i As Integer
            i = CInt(sender.TabIndex)
            Dim Adder As Integer
            Select Case ErmittleEbene()
                Case 0
                    Adder = 0
                Case 1
                    Adder = 15
                Case 2
                    Adder = 30
                Case 3
                    Adder = 45
            End Select
            DataCompare(Displaybezeichnung(i + Adder), StrDisplaybezeichnung(i + Adder))
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Copies every edit into StrDisplaybezeichnung at the same level-offset index the Leave
    ''' handler uses. It then enforces the display width: 20 characters for MT_CIT and MT_CVT, 16
    ''' for every other machine type. The message appears only for Deutsch or Englisch, but the text
    ''' is shortened in any case.
    ''' </summary>
    Private Sub txtWahl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtWahl1.TextChanged, txtWahl2.TextChanged, txtWahl3.TextChanged, txtWahl4.TextChanged, txtWahl5.TextChanged, txtWahl6.TextChanged, txtWahl7.TextChanged, _
        txtWahl8.TextChanged, txtWahl9.TextChanged, txtWahl10.TextChanged, txtWahl11.TextChanged, txtWahl12.TextChanged, txtWahl13.TextChanged, txtWahl14.TextChanged

        Try

            Dim i As Integer
            i = CInt(sender.TabIndex)
            Dim Adder As Integer
            Select Case ErmittleEbene()
                Case 0
                    Adder = 0
                Case 1
                    Adder = 15
                Case 2
                    Adder = 30
                Case 3
                    Adder = 45
            End Select
            StrDisplaybezeichnung(i + Adder) = sender.Text

            If MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                If sender.Text.Length > 20 Then
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 20 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 20 signs in the display!", MsgBoxStyle.Information)
                    End If
                    ' Assigning the shortened Text raises TextChanged again, so the nested pass
                    ' stores the shortened text and passes the length check. The text is then
                    ' selected and focus returned so the user can retype it.
                    sender.Text = sender.Text.Substring(0, 20)
                    sender.SelectionStart = 0
                    sender.SelectionLength = Len(sender.Text)
                    sender.Focus()
                End If
            Else
                If sender.Text.Length > 16 Then
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 16 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 16 signs in the display!", MsgBoxStyle.Information)
                    End If
                    sender.Text = sender.Text.Substring(0, 16)
                    sender.SelectionStart = 0
                    sender.SelectionLength = Len(sender.Text)
                    sender.Focus()
                End If
            End If
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the current selection's assignment string from the check boxes after a slot or
    ''' product box is clicked. It has no Handles clause, so it runs only for boxes it is attached
    ''' to at run time.
    ''' </summary>
    Private Sub SchachtClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            Else
                ' Outside expert mode, checking a product box (tab index 15 to 69) unchecks every
                ' other product box, so it stays the only checked product. In expert mode several
                ' products can be combined.
                If sender.TabIndex > 14 And sender.TabIndex < 70 Then
                    If ModusExpert = False Then
                        For Each ctrl As Control In fraProdukte.Controls
                            If TypeOf ctrl Is CheckBox Then
                                Dim cb As CheckBox = CType(ctrl, CheckBox)
                                If cb.TabIndex <> sender.TabIndex Then
                                    cb.Checked = False
                                    cb.BackColor = SystemColors.Control
                                End If
                            End If
                        Next ctrl
                    End If
                End If
            End If

            Dim Zeile As Integer = ErmittleEbene()

            ' The entry is cleared and rebuilt from all boxes that are checked now, not only the
            ' clicked one.
            Schachtzuordnung(Zeile, Wahlnummer) = ""
            Dim strSchacht As String
            Dim strAnwahlen As String = ""
            For Each ctrl As Control In fraZuwahl.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim cb As CheckBox = CType(ctrl, CheckBox)
                    If cb.Checked Then
                        strSchacht = String.Format("{0:00}", CInt(cb.TabIndex))
                        cb.BackColor = Color.Yellow
                        ' fraZuwahl codes are prepended, so they appear in the reverse of their
                        ' Controls order; product codes are appended after them. Example:
                        ' fraZuwahl boxes 03 then 80 plus product 20 give "8003" followed by "20",
                        ' which is "800320".
                        strAnwahlen = strSchacht & strAnwahlen
                    End If
                End If
            Next ctrl

            For Each ctrl As Control In fraProdukte.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim cb As CheckBox = CType(ctrl, CheckBox)
                    If cb.Checked Then
                        strSchacht = String.Format("{0:00}", CInt(cb.TabIndex))
                        cb.BackColor = Color.Yellow
                        strAnwahlen = strAnwahlen & strSchacht
                        ' As in the decode path, ProduktSelection follows the last checked product
                        ' box found.
                        ProduktSelection = CInt(SelectProduktIndex(cb.TabIndex))
                    End If
                End If
            Next ctrl

            ' With nothing checked the entry becomes "00" rather than empty, so the stored string
            ' always holds at least one two-digit code.
            If strAnwahlen = Nothing Then
                strAnwahlen = "00"
            End If
            Schachtzuordnung(Zeile, Wahlnummer) = strAnwahlen

            ' The rebuilt string is compared against WahlZuSchacht and VergleichSchacht for the
            ' same level and selection, and the display preview is then refreshed.
            DataCompare(WahlZuSchacht(Zeile, Wahlnummer), VergleichSchacht(Zeile, Wahlnummer), Schachtzuordnung(Zeile, Wahlnummer))


            DisplayanzeigeAutomat()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.SendToUserAndLog, , exp.Message, exp.StackTrace)
        End Try

    End Sub

#End Region


End Class
