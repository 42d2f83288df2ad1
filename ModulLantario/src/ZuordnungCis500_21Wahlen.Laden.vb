' Drives a user control for 21 selections on a Cis500 parent form: how it loads, shows and hides
' its parts, and what happens when it loses focus. Load marks the frame as newly started and hides
' the price and selection-setting panels. The first VisibleChanged after that flag is set also
' builds the title, the selection settings and the tooltips. The selection buttons share one click
' handler that decodes the stored slot assignment for the current level into ticked checkboxes.
' Leave events pass edited display texts to DataCompare and save the data when the control loses
' focus.
Option Strict Off
Option Explicit On

Imports BasisModul
Imports FehlerMeldung
Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

    '========= Data-Declaration =================================================
    'Daten-Objekte
    '--- Focus speichern
    '--- Rückgabe von DisplayStrings

    '====== Private Proceduren ======================================================
    Private Sub ZuordnungCis500_21Wahlen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Laden des Kontrols
        Try
            ' Lets pending window messages run before the control reads the parent form's data
            ' object.
            Application.DoEvents()
            Dim IfmBasis As Cis500
            If TypeOf (Me.ParentForm) Is Cis500 Then
                ' VisibleChanged checks and clears this flag, so its one-time setup runs only on
                ' the first display after each load.
                boolFrameNewStart = True
                IfmBasis = CType(Me.ParentForm, Cis500)
                If Not IfmBasis Is Nothing Then
                    m_IData = IfmBasis.getDataObj()
                    ' Same position as tab 0 in TabControl3_SelectedIndexChanged, so the starting
                    ' layout matches the first tab.
                    fraAnwahlgesamt.Location = New Point(455, 20)
                    'Zu Beginn Preiseinstellungen des Automaten ausblenden
                    For Each objPanelGroup As Control In pnlAlleAnwahlen.Controls
                        ' Only Panel children of pnlAlleAnwahlen are searched; any other direct
                        ' child is skipped, and only one level below each panel is searched.
                        If TypeOf objPanelGroup Is Panel Then
                            Dim panGroup As Panel = CType(objPanelGroup, Panel)
                            For Each objControlPanel As Control In panGroup.Controls
                                If TypeOf (objControlPanel) Is Wahleinstellung Then
                                    'Beim Laden des Frames für die jeweilige Wahl, alle Wahleinstellungen ausblenden
                                    Dim wahleinstellung As Wahleinstellung
                                    wahleinstellung = CType(objControlPanel, Wahleinstellung)
                                    wahleinstellung.Visible = False
                                ElseIf TypeOf (objControlPanel) Is Preisanzeige Then
                                    Dim preisanzeige As Preisanzeige
                                    preisanzeige = CType(objControlPanel, Preisanzeige)
                                    preisanzeige.Visible = False
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any failure during loading is reported as a technical error and the control disposes
            ' itself instead of staying half set up.
            Fehler.Meldung(Fehler.Art.TechFehler, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()
        End Try
    End Sub

    Private Sub ZuordnungCis500_21Wahlen_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Test Visible = true?
        Try

            ' Hiding the control also raises this event; the guard makes the whole refresh run
            ' only when it becomes visible.
            If Me.Visible Then
                InputLog("Start ZuordnungCis500")
                Dim IfmBasis As Cis500
                Application.DoEvents()
                ' The wait cursor is reset at the end of this block only when every step succeeds;
                ' on an exception the control is disposed instead.
                Me.Cursor = Cursors.WaitCursor
                If TypeOf (Me.ParentForm) Is Cis500 Then
                    IfmBasis = CType(Me.ParentForm, Cis500)
                    If Not IfmBasis Is Nothing Then
                        ' The data object is fetched again on every display, so data changed while
                        ' the control was hidden is picked up.
                        m_IData = IfmBasis.getDataObj()
                        'Aktuelle Automatendaten ermitteln
                        CisTyp(m_IData)

                        Application.DoEvents()
                        ' Eva6_1 uses two price lists plus a cash price, so the price-list options
                        ' are shown and PriceB is hidden; other states show PriceA and PriceB
                        ' only.
                        If EvaState = newEvaState.Eva6_1 Then
                            '2005.03.10, Preisdisplay
                            If CountryCode = "Deutsch" Then optPreisA.Text = "Barpreis" Else optPreisA.Text = "Cash price"
                            optPreisliste1.Visible = True
                            optPreisliste2.Visible = True
                            optPreisB.Visible = False
                        Else
                            '2005.03.10, Preisdisplay
                            If CountryCode = "Deutsch" Then optPreisA.Text = "PreisA" Else optPreisA.Text = "PriceA"
                            optPreisliste1.Visible = False
                            optPreisliste2.Visible = False
                            optPreisB.Visible = True
                        End If
                        '2005.03.10, Preisdisplay für Kaufpreis vorbelegen
                        optPreisA.Checked = True

                        '=== Versuch ====
                        '--- Einlesen der Werte aus der globalen Wertetabelle des Auatomaten: 
                        ZuordnungWerteLesen()
                        ' Tooltips for the slots are set on every display, and once more inside
                        ' the first-display block after EinstellungenWahlen has run.
                        ToolTipSchächte()

                        If boolFrameNewStart Then
                            ' Clears the flag set in Load, so the title, settings and tooltip
                            ' setup below run once per load and not on every later display.
                            boolFrameNewStart = False
                            Dim strTitel As String = ""
                            If CountryCode = "Deutsch" Then
                                ' With a country code that is neither "Deutsch" nor "Englisch" the
                                ' title stays empty and the frame caption becomes just ":".
                                strTitel = "Ebene 1"
                            ElseIf CountryCode = "Englisch" Then
                                strTitel = "Section 1"
                            End If
                            fraSchacht.Text = strTitel & ":"
                            EinstellungenWahlen()
                            ToolTipSchächte()

                            ' ============================================================================================
                            ' Tooltip 
                            ' ============================================================================================
                            For Each objPanelGroup As Control In pnlAlleAnwahlen.Controls
                                If TypeOf (objPanelGroup) Is Panel Then
                                    For Each objControl As Control In objPanelGroup.Controls
                                        ' A control's TabIndex serves as the zero-based selection
                                        ' number; for example TabIndex 0 gets the tooltip "Wahl 1"
                                        ' or "Selection 1".
                                        If TypeOf (objControl) Is UserControl Then
                                            Dim objUserControl As UserControl
                                            objUserControl = CType(objControl, UserControl)
                                            Dim intTextboxIndex As Integer = objUserControl.TabIndex
                                            If CountryCode = "Deutsch" Then
                                                ToolTipInfo.SetToolTip(objUserControl, "Wahl " & CStr((intTextboxIndex + 1)))
                                            ElseIf CountryCode = "Englisch" Then
                                                ToolTipInfo.SetToolTip(objUserControl, "Selection " & CStr((intTextboxIndex + 1)))
                                            End If
                                        ElseIf TypeOf (objControl) Is TextBox Then
                                            ' Text boxes are filled from StrDisplaybezeichnung at
                                            ' their own TabIndex, so each box's TabIndex must be a
                                            ' valid index into that array.
                                            Dim objTextBox As TextBox = CType(objControl, TextBox)
                                            Dim intTextboxIndex As Integer = objTextBox.TabIndex
                                            ' Entries equal to Nothing, which VB string comparison
                                            ' treats the same as an empty string, leave the box's
                                            ' text and tooltip unchanged.
                                            If Not StrDisplaybezeichnung(intTextboxIndex) = Nothing Then
                                                objControl.Text = StrDisplaybezeichnung(intTextboxIndex).Trim
                                                If CountryCode = "Deutsch" Then
                                                    ToolTipInfo.SetToolTip(objTextBox, "Displaytext für Wahl " & CStr((intTextboxIndex + 1)))
                                                ElseIf CountryCode = "Englisch" Then
                                                    ToolTipInfo.SetToolTip(objTextBox, "Display text for selection " & CStr((intTextboxIndex + 1)))
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                            ' ============================================================================================
                        End If
                    End If
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.TechFehler, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()
        End Try
    End Sub

    Public Sub ZuordnungCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            ' Leaving the control logs the exit and saves the data; an error here is only shown as
            ' information and the control stays alive.
            InputLog("Ende ZuordnungCis500_21")
            DataSave()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        'Bei Verwendung von zwei verschiedenen Preislisten
        Try
            ' All four flags start False, so a tab index other than 0, 1 or 2 hides prices,
            ' settings and display boxes and disables the selection buttons.
            Dim boolVisiblePreise As Boolean = False
            Dim boolVisibleWahl As Boolean = False
            Dim boolDisplay As Boolean = False
            Dim boolPreisliste As Boolean = False
            Select Case TabControl3.SelectedIndex
                Case 0
                    ' Tab 0 shows the display-text boxes and enables the selection buttons, with
                    ' prices and settings hidden, matching the state set in Load.
                    fraAnwahlgesamt.Location = New Point(455, 20)
                    boolDisplay = True
                    boolPreisliste = True
                Case 1
                    fraAnwahlgesamt.Location = New Point(364, 20)
                    boolVisiblePreise = True
                Case 2
                    ' Centres the frame horizontally and keeps its height; for example, a width of
                    ' 800 and a frame width of 300 give x = 250.
                    fraAnwahlgesamt.Location = New Point((Me.Width - fraAnwahlgesamt.Width) / 2, fraAnwahlgesamt.Location.Y)
                    boolVisibleWahl = True
            End Select

            For Each objControlObjektGroup As Object In pnlAlleAnwahlen.Controls
                If TypeOf (objControlObjektGroup) Is Panel Then
                    Dim pnlObjekt As Panel
                    pnlObjekt = CType(objControlObjektGroup, Panel)
                    For Each objControlObjekt As Object In pnlObjekt.Controls
                        If TypeOf (objControlObjekt) Is Preisanzeige Then
                            Dim preisanzeigeObjekt As Preisanzeige
                            preisanzeigeObjekt = CType(objControlObjekt, Preisanzeige)
                            preisanzeigeObjekt.Visible = boolVisiblePreise
                        ElseIf TypeOf (objControlObjekt) Is Wahleinstellung Then
                            Dim wahleinstellungObjekt As Wahleinstellung
                            wahleinstellungObjekt = CType(objControlObjekt, Wahleinstellung)
                            wahleinstellungObjekt.Visible = boolVisibleWahl
                        ElseIf TypeOf (objControlObjekt) Is TextBox Then
                            Dim txtObjekt As TextBox
                            txtObjekt = CType(objControlObjekt, TextBox)
                            ' The box named "txtDisplay" is left out, so its visibility does not
                            ' follow the tab choice.
                            If txtObjekt.Name <> "txtDisplay" Then
                                txtObjekt.Visible = boolDisplay
                            End If
                        ElseIf TypeOf (objControlObjekt) Is Anwahl.UserControl1 Then
                            Dim objanwahl As Anwahl.UserControl1
                            objanwahl = CType(objControlObjekt, Anwahl.UserControl1)
                            ' The selection buttons can only be clicked on tab 0; on the price and
                            ' settings tabs they are disabled.
                            objanwahl.Enabled = boolPreisliste
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub Preise_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preise.Leave
        Try
            ' Leaving the price area clears both flags, so any change-all-prices mode or pending
            ' change prompt ends with the focus.
            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    '============= Eingabe ==========================================================
    Public Sub optWahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optWahl1.Click, optWahl2.Click, optWahl3.Click, optWahl4.Click, optWahl5.Click, optWahl6.Click, optWahl7.Click, optWahl8.Click, optWahl9.Click, optWahl10.Click, optWahl11.Click, optWahl12.Click, optWahl13.Click, optWahl14.Click, optWahl15.Click, optWahl16.Click, optWahl17.Click, optWahl18.Click, optWahl19.Click, optWahl20.Click, optWahl21.Click, optWahl22.Click, optWahl23.Click, optWahl24.Click
        ' One handler serves all 24 selection buttons; the button's TabIndex gives the selection
        ' number.
        Dim strSchachtData As String
        Dim i As Integer
        Dim s As Integer
        Try
            ' The reset and decoding run only while Zuordnung is visible; DisplayanzeigeAutomat at
            ' the end runs in either case.
            If Zuordnung.Visible Then
                Auswahlbetätigt = True

                For Each objControlCheckBox As Control In fraZuwahl.Controls
                    If TypeOf objControlCheckBox Is CheckBox Then
                        Dim chkFrame As CheckBox
                        chkFrame = CType(objControlCheckBox, CheckBox)
                        If chkFrame.Text <> "" Then
                            ' Extra options with TabIndex 75, 76, 78 and 81 can only be chosen
                            ' when MitBecherwerk is 2, TabIndex 79 when it is not 0, and all
                            ' others when they have a caption.
                            If chkFrame.TabIndex = 75 Or chkFrame.TabIndex = 76 Or chkFrame.TabIndex = 78 Or chkFrame.TabIndex = 81 Then
                                If m_IData("MitBecherwerk").m_strValue = 2 Then
                                    chkFrame.Enabled = True
                                Else
                                    chkFrame.Enabled = False
                                End If
                            ElseIf chkFrame.TabIndex = 79 Then
                                If Not m_IData("MitBecherwerk").m_strValue = 0 Then
                                    chkFrame.Enabled = True

                                Else
                                    chkFrame.Enabled = False
                                End If
                            Else
                                chkFrame.Enabled = True
                            End If
                        Else
                            ' Checkboxes without a caption stay disabled, so unused positions
                            ' cannot be ticked.
                            chkFrame.Enabled = False
                        End If
                        chkFrame.BackColor = SystemColors.Control
                        ' Every checkbox is unticked and its colour reset before the new
                        ' selection's assignment is shown, so no marks carry over from the
                        ' previous selection.
                        chkFrame.Checked = False
                    End If
                Next

                For Each objControlCheckBox As Control In fraProdukte.Controls
                    If TypeOf objControlCheckBox Is CheckBox Then
                        Dim chkProdukt As CheckBox
                        chkProdukt = CType(objControlCheckBox, CheckBox)
                        If chkProdukt.Text <> "" Then
                            chkProdukt.Enabled = True
                        Else
                            chkProdukt.Enabled = False
                        End If
                        chkProdukt.BackColor = SystemColors.Control
                        chkProdukt.Checked = False
                    End If
                Next

                For Each objControlObjectGroup As Control In pnlAlleAnwahlen.Controls
                    If TypeOf objControlObjectGroup Is Panel Then
                        For Each objControlObjekt As Control In objControlObjectGroup.Controls
                            If TypeOf (objControlObjekt) Is UserControl Then
                                Dim anwahl As UserControl
                                anwahl = CType(objControlObjekt, UserControl)
                                '--- Bisherige Fehlerfarbe durch die originale Backcolor ersetzen
                                '--- der letztmaligen fehlerhaften Eingabe
                                If LetzterIndex <> Nothing Then
                                    ' The button highlighted by the previous click, found by its
                                    ' TabIndex in LetzterIndex, is painted gray again before the
                                    ' new one turns yellow-green.
                                    If anwahl.TabIndex = LetzterIndex Then
                                        anwahl.BackColor = System.Drawing.Color.Gray
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next

                s = 1

                '--- Wahlnummer für die weitere Verarbeitung übernehmen
                Wahlnummer = sender.TabIndex
                '--- 2.) Focus für Fehlereingabe merken
                LetzterIndex = Wahlnummer
                sender.Backcolor = Color.YellowGreen
                Dim intIndexBecherwerk As Integer
                ' The slot assignment for the current level is a string of two-character codes;
                ' intIndexBecherwerk is the last code index, e.g. length 8 gives (8-2)/2 = 3, so
                ' codes sit at offsets 0, 2, 4 and 6.
                strSchachtData = Schachtzuordnung(ErmittleEbene(), Wahlnummer)
                intIndexBecherwerk = CInt((strSchachtData.Length - 2) / 2)
                Dim Schacht(intIndexBecherwerk) As String
                Dim intProdukt As Integer
                For i = 0 To intIndexBecherwerk
                    Schacht(i) = strSchachtData.Substring(i * 2, 2)
                    ' Each two-digit code is turned into a number through late-bound conversion,
                    ' e.g. "03" becomes 3, and matched against checkbox TabIndex values.
                    intProdukt = Int(Schacht(i))
                    ' Codes below 15 or from 75 upward mark extra options in fraZuwahl; codes 15
                    ' to 74 mark products in fraProdukte. For example, "0320" ticks option 3 and
                    ' product 20.
                    If intProdukt < 15 Or intProdukt >= 75 Then
                        For Each objControlCheckBox As Control In fraZuwahl.Controls
                            If TypeOf objControlCheckBox Is CheckBox Then
                                Dim chkZuwahl As CheckBox
                                chkZuwahl = CType(objControlCheckBox, CheckBox)
                                If intProdukt = chkZuwahl.TabIndex Then
                                    chkZuwahl.Checked = True
                                    chkZuwahl.BackColor = Color.Yellow
                                End If
                            End If
                        Next
                    Else
                        For Each objControlCheckBox As Control In fraProdukte.Controls
                            If TypeOf objControlCheckBox Is CheckBox Then
                                Dim chkProdukt As CheckBox
                                chkProdukt = CType(objControlCheckBox, CheckBox)
                                If intProdukt = chkProdukt.TabIndex Then
                                    chkProdukt.Checked = True
                                    chkProdukt.BackColor = Color.Yellow
                                    ' When more than one product code matches, ProduktSelection
                                    ' keeps the index of the last one found.
                                    ProduktSelection = CInt(SelectProduktIndex(chkProdukt.TabIndex))
                                End If
                            End If
                        Next
                    End If
                    s += 2
                Next
            End If

            ' Refreshes the machine display preview after every click, also when Zuordnung is
            ' hidden and nothing above ran.
            DisplayanzeigeAutomat()

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Public Sub txtWahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.Leave, txtWahl2.Leave, txtWahl3.Leave, txtWahl4.Leave, txtWahl5.Leave, txtWahl6.Leave, txtWahl7.Leave, txtWahl8.Leave, txtWahl9.Leave, txtWahl10.Leave, txtWahl11.Leave, txtWahl12.Leave, txtWahl13.Leave, txtWahl14.Leave, txtWahl15.Leave, txtWahl16.Leave, txtWahl17.Leave, txtWahl18.Leave, txtWahl19.Leave, txtWahl20.Leave, txtWahl21.Leave
        Dim intIndex As Integer
        Dim intOffset As Integer
        Try
            ' The text box's TabIndex is the selection number within the shown level, and the
            ' level offset turns it into the index in the full arrays.
            intIndex = sender.TabIndex
            ' Level 0 uses the indices as they are and level 1 adds Off_E1; any other level keeps
            ' the offset at 0, since the local starts at 0 on every call.
            Select Case ErmittleEbene()
                Case 0
                    intOffset = 0
                Case 1
                    intOffset = Off_E1
            End Select
            ' Passes the element of Displaybezeichnung and of StrDisplaybezeichnung at the same
            ' combined index to DataCompare, e.g. TabIndex 4 on level 1 uses index 4 + Off_E1.
            DataCompare(Displaybezeichnung(intIndex + intOffset), StrDisplaybezeichnung(intIndex + intOffset))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
