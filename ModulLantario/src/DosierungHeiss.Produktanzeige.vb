' Hosts the dosing screen for hot products, wiring form events to shared state such as
' Produktnummer, Motor, ProduktSelection and the Display_* arrays, which other members of this
' partial class fill and save. Load and VisibleChanged take the Cis500 parent's data object, read
' dosing values and refresh the display. Choosing a product saves the old one first, reloads
' values and resets motor selection. Checkbox and option handlers set or clear single bits in
' Display_Spezialflag, Display_Extrazeiterlaubt and Display_Zuwahl. Leaving the control saves
' pending data. ConvertProduktmengen walks every main shaft's product and recalculates extra times
' per group of three motors.
Option Explicit On
Imports System.Threading.Thread
Imports System.Drawing.Color
Imports C1.C1Excel
Imports System.Diagnostics
Imports FehlerMeldung.Fehler
Imports System.IO.Ports
Imports GarreZo.CisOptionCodes
Imports GarreZo.CisScriptCodes
Imports GarreZo.CisSonder
Imports GarreZo.CisVerschraubung

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Setup runs only when the control sits on a Cis500 form; on any other parent the control is
    ''' left as designed and nothing is read.
    ''' </summary>
    Private Sub DosierungHeiss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If TypeOf (Me.ParentForm) Is Cis500 Then
                Datum = Today()
                ' Only the exact string "1" turns the plausibility check on; any other value,
                ' including an empty or missing entry, turns it off.
                If ReadIniFile("Sielector", "SetPlausibilität") = "1" Then
                    boolPlausibilitätsprüfung = True
                Else
                    boolPlausibilitätsprüfung = False
                End If
                mnuEinfügen.Enabled = False
                chkKalibrierwerte.Checked = False
                ' The product type and number labels and the add-on controls stay hidden until a
                ' product is picked in cboProdukt_SelectedValueChanged, which shows them again.
                lblProdukttyp.Visible = False
                lblProdukttyp.Text = String.Empty
                lblTyp.Visible = False
                lblProduktnummer.Visible = False
                lblProduktnummer.Text = String.Empty
                lblNummer.Visible = False
                chkZuwahlerlaubnis.Visible = False
                clbZuwahlen.Visible = False
                ' The Contains checks make the tab switch repeatable: MT_SiCu machines never show
                ' the diagram tab, all other types get it back exactly once, without a duplicate
                ' page or an error from removing a page that is not there.
                If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    If TabMotor.TabPages.Contains(Diagramm) Then
                        TabMotor.TabPages.Remove(Diagramm)
                    End If
                Else
                    If Not TabMotor.TabPages.Contains(Diagramm) Then
                        TabMotor.TabPages.Add(Diagramm)
                    End If
                End If
                ' Values are read first and DoEvents lets pending UI messages run before the
                ' quantities are derived from them in calcMengenwerte.
                Dosierung_WerteLesen()
                Application.DoEvents()
                calcMengenwerte()
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on both show and hide; everything except the initial DoEvents happens only when the
    ''' control becomes visible.
    ''' </summary>
    Private Sub DosierungHeiss_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            Application.DoEvents()
            If Me.Visible Then
                InputLog("Start Dosierung")
                Cursor = Cursors.WaitCursor
                If TypeOf (Me.ParentForm) Is Cis500 Then
                    ' The parent form and its data object are fetched lazily and only once; later
                    ' calls reuse obj and m_IData.
                    If obj Is Nothing Then
                        obj = CType(Me.ParentForm, Cis500)
                        If Not obj Is Nothing Then
                            m_IData = obj.getDataObj
                        End If
                    End If
                End If

                ' One-shot reload request: the flag is cleared before the values are read again,
                ' so the next show does not repeat the reload.
                If ResetMotoreinstellungen Then
                    ResetMotoreinstellungen = False
                    Dosierung_WerteLesen()
                    Application.DoEvents()
                    calcMengenwerte()
                End If

                TabMotor.Select()
                ' Produktnummer of -1 means no product is chosen, so no change check or reload is
                ' done.
                If Produktnummer <> -1 Then
                    GetChanges()
                    ' The product is reread only when GetChanges followed by ÄnderungVorhanden on
                    ' m_IData reports a change, which spares a full reload on every show.
                    If ÄnderungVorhanden(m_IData) Then
                        Produkt_Wertelesen(Produktnummer, False)

                        Build_MotorNames()
                        ' With the diagram tab showing, nothing more is done here; only the motor
                        ' settings tab is redrawn for the current Motor.
                        If Diagramm.Visible Then
                        ElseIf Motoreinstellungen.Visible Then
                            Display_Motorgruppe(Motor)
                            If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                Label29.Visible = False
                                cboErsatzMotor.Visible = False
                            End If
                        End If
                    End If
                End If
                ' &HFF marks that there is no stored selection to restore; setting SelectedIndex
                ' raises cboProdukt_SelectedValueChanged, which sets ProduktSelection back to
                ' &HFF.
                If ProduktSelection <> &HFF Then
                    cboProdukt.SelectedIndex = ProduktSelection
                End If
                ' The three replace buttons and the product type context menu appear only in
                ' expert mode and are removed again when expert mode is off.
                cmdErsetzenMixer.Visible = ModusExpert
                cmdErsetzenVentil.Visible = ModusExpert
                cmdErsetzenProdukt.Visible = ModusExpert
                If ModusExpert Then
                    lblProdukttyp.ContextMenuStrip = conProdukttyp
                Else
                    lblProdukttyp.ContextMenuStrip = Nothing
                End If
                ' Tooltips are set only for "Deutsch" and "Englisch"; any other CountryCode leaves
                ' the tooltips as they were.
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(cboProdukt, "Zu dosierendes Produkt auswählen")
                    ToolTipInfo.SetToolTip(cboMotorgruppe, "Zu dosierenden Motor auswählen")
                    ToolTipInfo.SetToolTip(cboErsatzMotor, "Zu dosierenden Motor mit diesem ersetzen")
                    ToolTipInfo.SetToolTip(dupMixermotorwartezeit, "Wartezeit des zu dosierenden Mixermotors in Sekunden")
                    ToolTipInfo.SetToolTip(dupMixermotorlaufzeit, "Laufzeit des zu dosierenden Mixermotors in Sekunden")
                    DrehzahlMixer.ToolTip1 = "Drehzahl des zu dosierenden Mixermotors in %"
                    DrehzahlMixer.ToolTip2 = "Drehzahlanzeige"
                    ToolTipInfo.SetToolTip(dupVentilwartezeit, "Wartezeit des zu dosierenden Ventils in Sekunden")
                    ToolTipInfo.SetToolTip(dupVentillaufzeit, "Laufzeit des zu dosierenden Ventils in Sekunden")
                    DrehzahlVentil.ToolTip1 = "Drehzahl des zu dosierenden Ventils in %"
                    DrehzahlVentil.ToolTip2 = "Drehzahlanzeige"
                    ToolTipInfo.SetToolTip(dupProduktmotorwartezeit, "Wartezeit des zu dosierenden Produktmotors in Sekunden")
                    ToolTipInfo.SetToolTip(dupProduktmotorlaufzeit, "Laufzeit des zu dosierenden Produktmotors in Sekunden")
                    DrehzahlProdukt.ToolTip1 = "Drehzahl des zu dosierenden Produktmotors in %"
                    DrehzahlProdukt.ToolTip2 = "Drehzahlanzeige"
                    ToolTipInfo.SetToolTip(chkZeit, "ExtraZeit erlauben oder nicht erlauben")
                    DrehzahlExtra1.ToolTip1 = "Einstellung der ExtraZeit in %"
                    DrehzahlExtra2.ToolTip1 = "Einstellung der ExtraZeit2 in %"
                    DrehzahlMokka.ToolTip1 = "Hier Wasserwert für Mokka einstellen"
                    DrehzahlMokka.ToolTip2 = "Wasserwertanzeige"
                    ToolTipInfo.SetToolTip(chkDoublePress, "Soll das Produkt mit Doppelpressen ausgeführt werden")
                    ToolTipInfo.SetToolTip(chkReinigungsspritzer, "Soll der Reinigungsspritzer nach der Produktausgabe ausgeführt werden")
                    ToolTipInfo.SetToolTip(dupSchwenkarmwartezeit, "Schwenkarmwartezeit des zu dosierenden Produkts in Sekunden")
                    ToolTipInfo.ShowAlways = True
                ElseIf CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(cboProdukt, "Select product to be dosed")
                    ToolTipInfo.SetToolTip(cboMotorgruppe, "Select motor to be dosed")
                    ToolTipInfo.SetToolTip(cboErsatzMotor, "Change selected motor to be dosed")
                    ToolTipInfo.SetToolTip(dupMixermotorwartezeit, "Waiting time of mixer motor to be dosed in seconds")
                    ToolTipInfo.SetToolTip(dupMixermotorlaufzeit, "Running time of mixer motor to be dosed in seconds")
                    DrehzahlMixer.ToolTip1 = "Torque of mixer motor to be dosed in %"
                    DrehzahlMixer.ToolTip2 = "Torque display"
                    ToolTipInfo.SetToolTip(dupVentilwartezeit, "Waiting time of valve to be dosed in seconds")
                    ToolTipInfo.SetToolTip(dupVentillaufzeit, "Running time of valve to be dosed in seconds")
                    DrehzahlVentil.ToolTip1 = "Torque of valve to be dosed in %"
                    DrehzahlVentil.ToolTip2 = "Torque display"
                    ToolTipInfo.SetToolTip(dupProduktmotorwartezeit, "Waiting time of product motor to be dosed in seconds")
                    ToolTipInfo.SetToolTip(dupProduktmotorlaufzeit, "Running time of product motor to be dosed in seconds")
                    DrehzahlProdukt.ToolTip1 = "Torque of product motor to be dosed in %"
                    DrehzahlProdukt.ToolTip2 = "Torque display"
                    ToolTipInfo.SetToolTip(chkZeit, "Allow or do not allow extra time")
                    DrehzahlExtra1.ToolTip1 = "Setting extra time in %"
                    DrehzahlExtra2.ToolTip1 = "Setting extra time 2 in %"
                    DrehzahlMokka.ToolTip1 = "Adjust water amount for Mocca"
                    DrehzahlMokka.ToolTip2 = "Water amount display"
                    ToolTipInfo.SetToolTip(chkDoublePress, "Soll das Produkt mit Doppelpressen ausgeführt werden")
                    ToolTipInfo.SetToolTip(chkReinigungsspritzer, "Soll der Reinigungsspritzer nach der Produktausgabe ausgeführt werden")
                    ToolTipInfo.SetToolTip(dupSchwenkarmwartezeit, "Swivel arm waiting time of product to be dosed in seconds")
                    ToolTipInfo.ShowAlways = True
                End If
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Unlike the other handlers, failures here are reported as a warning with the
            ' "KeinAutomat" key.
            Meldung(Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub DosierungCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            ' Leaving the control saves the current product data before the log entry marks the
            ' end of the dosing session.
            DataSave(True)
            Application.DoEvents()
            InputLog("Ende Dosierung")
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Motoreinstellungen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Motoreinstellungen.VisibleChanged
        Try
            Application.DoEvents()
            If Motoreinstellungen.Visible Then
                InputLog("Start Motoreinstellungen")
                If TypeOf (Me.ParentForm) Is Cis500 Then
                    If obj Is Nothing Then
                        obj = CType(Me.ParentForm, Cis500)
                        If Not obj Is Nothing Then
                            m_IData = obj.getDataObj
                        End If
                    End If
                    ' Any diagram content is cleared before the motor group in intMotorgruppe is
                    ' selected and shown, so the two tabs do not show stale data side by side.
                    RemoveDiagramm()
                    cboMotorgruppe.SelectedIndex = intMotorgruppe
                    Display_Motorgruppe(Motor)
                    ' MT_SiCu machines have no replacement motor choice, so its label and combo
                    ' are hidden after each display.
                    If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        Label29.Visible = False
                        cboErsatzMotor.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Diagramm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Diagramm.VisibleChanged
        Try
            Application.DoEvents()
            If Diagramm.Visible Then
                InputLog("Start Diagramm")
                Cursor = Cursors.WaitCursor
                ' The old diagram is removed and DoEvents lets the UI settle before
                ' DataForDiagramm(True) builds it again for the current product.
                RemoveDiagramm()
                Application.DoEvents()
                DataForDiagramm(True)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Requires getSecurity() to pass; otherwise nothing is converted. Leaves Motor at -1 and
    ''' Produktnummer at the last nonzero product visited, or at whatever earlier value if no
    ''' product was converted.
    ''' </summary>
    Public Sub ConvertProduktmengen()

        ' This local list shadows the class member of the same name used by
        ' cboProdukt_SelectedValueChanged, so building it here does not change the combo's product
        ' mapping.
        Dim HGSelectedPZFeld As SortedList

        Try
            HGSelectedPZFeld = New SortedList
            b_Abfrage = False
            If getSecurity() Then
                If TypeOf (Me.ParentForm) Is Cis500 Then
                    If obj Is Nothing Then
                        obj = CType(Me.ParentForm, Cis500)
                        If Not obj Is Nothing Then
                            m_IData = obj.getDataObj
                        End If
                    End If
                End If

                Dim indexmain As Integer
                Dim anzSchächte As Integer
                Dim kz As Integer
                ' Keys are shaft indexes offset by 15; for three main shafts the keys "15", "16"
                ' and "17" are checked and an absent key is skipped, leaving a gap in the list.
                anzSchächte = newKurzbezeichner.AnzahlMainSchächte - 1
                For indexmain = 0 To anzSchächte
                    kz = 15 + indexmain
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(kz)) Then
                        HGSelectedPZFeld.Add(indexmain, newKurzbezeichner.HGKurzbezeichner(CStr(kz)).PZFeld)
                    End If
                Next

                ' Dosierung_WerteLesen runs after the product list is built and before any product
                ' is read, so each conversion starts from freshly read dosing values.
                Dosierung_WerteLesen()

                Dim intIndex As Integer
                Dim countOfHGs As Integer

                countOfHGs = HGSelectedPZFeld.Count - 1
                For intIndex = 0 To countOfHGs   'jedes Produkt umrechnen
                    ' SortedList.GetByIndex reads the entries by position in key order, so
                    ' every stored shaft is visited even when shaft keys have gaps.
                    ' Produktnummer is overwritten here and holds the last converted product
                    ' afterwards.
                    Produktnummer = CInt(HGSelectedPZFeld.GetByIndex(intIndex))    ' aktuell - gemerkte Produktnummer
                    ' A product number of 0 is skipped, so empty shafts are not converted.
                    If Produktnummer <> 0 Then
                        Produkt_Wertelesen(Produktnummer, True)
                        If MachTyp <> MACHTYPE_DEF.MT_SiCu Then       'Umrechnung beim SiCup entfällt
                            Dim maxMotor As Integer
                            Dim countmotor As Integer

                            maxMotor = AnzMotoren
                            ' Motors are handled in groups of three, taking the first of each;
                            ' with AnzMotoren = 7 the loop visits Motor 0, 3 and 6, and Motor is
                            ' set so the calc_* routines act on that group.
                            For countmotor = 0 To maxMotor Step 3
                                Motor = countmotor
                                ' For product types 0, 16 and 32 the first group (Motor 0) is
                                ' recalculated through the extra product time fields, every later
                                ' group through the extra speed values; every other type uses the
                                ' extra speed values for all groups.
                                If Display_ProduktTyp = 0 Or _
                                    Display_ProduktTyp = 16 Or _
                                    Display_ProduktTyp = 32 Then
                                    If Motor = 0 Then
                                        calc_dupExtraProduktZeit()
                                        calc_dupExtraProduktZeit2()
                                    Else
                                        calc_DrehzahlExtra1(False)
                                        calc_DrehzahlExtra2(False)
                                    End If
                                Else
                                    calc_DrehzahlExtra1(False)
                                    calc_DrehzahlExtra2(False)
                                End If
                            Next
                        End If


                    End If
                Next
                ' Motor -1 restores the no-motor-selected state that the display code expects
                ' after the loop.
                Motor = -1
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try


    End Sub


    ''' <summary>
    ''' Public refresh entry that rereads the current product when one is set, rebuilds motor names
    ''' and redraws whichever of the diagram or motor settings tabs is showing.
    ''' </summary>
    Public Sub setDisplay()
        Try
            If Produktnummer <> -1 Then
                Produkt_Wertelesen(Produktnummer, False)
            End If

            Build_MotorNames()
            If Diagramm.Visible Then
                ' Called with False here, whereas the tab and product handlers clear the diagram
                ' first and call it with True.
                DataForDiagramm(False)
            ElseIf Motoreinstellungen.Visible Then
                Display_Motorgruppe(Motor)
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub cboProdukt_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProdukt.SelectedValueChanged
        Try
            Application.DoEvents()
            ' An index of -1, when the selection is cleared, is ignored so the current product and
            ' its display stay unchanged.
            If cboProdukt.SelectedIndex <> -1 Then
                chkKalibrierwerte.Visible = True
                TabMotor.Visible = True
                ' The save runs before Produktnummer is replaced, so it acts while the previous
                ' product is still the current one.
                DataSave(True)
                ' Clearing the stored selection prevents VisibleChanged from forcing this index
                ' again on the next show.
                ProduktSelection = &HFF
                If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                    lblProdukttyp.Visible = True
                    lblProdukttyp.Text = String.Empty
                    lblTyp.Visible = True
                End If
                lblProduktnummer.Visible = True
                lblProduktnummer.Text = String.Empty
                lblNummer.Visible = True
                ' The add-on permission checkbox is offered only on MT_HPE machines.
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    chkZuwahlerlaubnis.Visible = True
                End If
                DisplayDiagrammFlag = True
                TabMotor.Enabled = True
                Label123.Visible = True
                cboMotorgruppe.Visible = True
                Label29.Visible = False
                cboErsatzMotor.Visible = False
                ' The combo index is used directly as the position in HGSelectedPZFeld, so the
                ' combo items must be kept in the same order as that list.
                Produktnummer = CInt(HGSelectedPZFeld(cboProdukt.SelectedIndex))
                lblProduktnummer.Text = CStr(Produktnummer)
                Produkt_Wertelesen(Produktnummer, False)
                If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                    lbSeqIndex.Visible = False
                    cbSeqIndex.Visible = False
                    lbWatersumText.Visible = True
                    tbWatersum.Visible = True
                    lbWatersumUnit.Visible = True
                End If
                Build_MotorNames()
                ' Motor selection is reset to none (-1) so no motor group from the previous
                ' product stays shown.
                cboMotorgruppe.SelectedIndex = -1
                Motor = -1
                Display_Motorgruppe(Motor)
                ' An open diagram is cleared and rebuilt right away for the new product; when the
                ' tab is hidden it is rebuilt by Diagramm_VisibleChanged instead.
                If Diagramm.Visible Then
                    RemoveDiagramm()
                    Application.DoEvents()
                    DataForDiagramm(True)
                End If
            End If


        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub dupSchwenkarmwartezeit_valuechanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSchwenkarmwartezeit.ValueChanged  'Wertübertragung mit Focusabfrage
        Try
            Application.DoEvents()
            ' Only user edits are written back: the Focused check keeps values set from code while
            ' the field has no focus from being stored as changes.
            If dupSchwenkarmwartezeit.Focused Then Display_Schwenkarmwartezeit = Convert.ToInt32(dupSchwenkarmwartezeit.Value)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupSchwenkarmwartezeit_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSchwenkarmwartezeit.Leave
        Try
            Application.DoEvents()
            ' On leaving, the stored value is synced whenever it differs, catching changes that
            ' the ValueChanged handler skipped because the field had no focus.
            If Display_Schwenkarmwartezeit <> dupSchwenkarmwartezeit.Value Then Display_Schwenkarmwartezeit = Convert.ToInt32(dupSchwenkarmwartezeit.Value)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub dupDruckwert1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupDruckwert1.ValueChanged
        Try
            ' Each pressure field writes its own slot 0, 1 or 2 of Display_Druckwert with no focus
            ' check, then passes its value as text to DataCompare with the matching Druckwert key.
            Display_Druckwert(0) = Convert.ToInt32(dupDruckwert1.Value)
            DataCompare(Druckwert1, Convert.ToString(dupDruckwert1.Value))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupDruckwert2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupDruckwert2.ValueChanged
        Try
            Display_Druckwert(1) = Convert.ToInt32(dupDruckwert2.Value)
            DataCompare(Druckwert2, Convert.ToString(dupDruckwert2.Value))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupDruckwert3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupDruckwert3.ValueChanged
        Try
            Display_Druckwert(2) = Convert.ToInt32(dupDruckwert3.Value)
            DataCompare(Druckwert3, Convert.ToString(dupDruckwert3.Value))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub chkVorspülen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVorspuelen.Click
        Try
            ' Bit 1 of Display_Spezialflag mirrors this checkbox; e.g. a flag of 16 becomes 17
            ' when checked and goes back to 16 when unchecked, leaving other bits untouched.
            If sender.Checked = True Then
                Display_Spezialflag = Display_Spezialflag Or 1
            Else
                Display_Spezialflag = Display_Spezialflag And Not 1
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub chkKopplung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKopplung.Click
        Try
            If sender.Checked = True Then
                ' Bit 16 of Display_Spezialflag mirrors this checkbox; e.g. 17 becomes 1 when
                ' unchecked while bit 1 is kept.
                Display_Spezialflag = Display_Spezialflag Or 16
            Else
                Display_Spezialflag = Display_Spezialflag And Not 16
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub chkDoublePress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoublePress.Click
        Try
            Application.DoEvents()
            Dim temp As Integer
            If sender.Checked = False Then
                temp = &H0
            Else
                temp = &H4
            End If

            ' Each group of three motors shares one entry, found by integer division: Motor 4
            ' gives index 1. Bit &H4 is cleared and then set from the checkbox, e.g. 9 becomes 13
            ' when checked. With Motor at -1, -1 \ 3 truncates to 0.
            Display_Extrazeiterlaubt(Motor \ 3) = (Display_Extrazeiterlaubt(Motor \ 3) And Not &H4) Or temp
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkReinigungsspritzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReinigungsspritzer.Click
        Try
            Application.DoEvents()
            Dim temp As Integer

            If sender.Checked = False Then
                temp = &H0
            Else
                temp = &H8
            End If

            ' Same scheme as the double press bit but for bit &H8: checking turns 5 into 13 and
            ' unchecking turns 13 back into 5, leaving the other bits alone.
            Display_Extrazeiterlaubt(Motor \ 3) = (Display_Extrazeiterlaubt(Motor \ 3) And Not &H8) Or temp
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub chkZuwahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZuwahl.Click
        Try
            ' Checking sets bits 1 and 2 on the selected motor and chooses on-top mode; the next
            ' slot (Motor + 1) then gets 5, 3, 4 or 0, depending on whether motor Motor + 2 is
            ' MTP_KAKAO or MTP_TOPPING, or motor Motor + 1 is WV_MILCH, tested in that order.
            If sender.Checked = True Then
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) Or 1
                fraWasser.Enabled = True
                optOnTop.Checked = True
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) Or 2
                'Motornummer im Dosierdisplay ,ist der +2 Motor
                If Display_Motornummer(Motor + 2) = MTP_KAKAO Then
                    Display_Zuwahl(Motor + 1) = 5
                ElseIf Display_Motornummer(Motor + 2) = MTP_TOPPING Then
                    Display_Zuwahl(Motor + 1) = 3
                ElseIf Display_Motornummer(Motor + 1) = WV_MILCH Then
                    Display_Zuwahl(Motor + 1) = 4
                Else
                    Display_Zuwahl(Motor + 1) = 0
                End If
            Else
                ' Unchecking ends with the slot set to 0, so every bit of this motor's entry is
                ' cleared, the water options are unchecked and disabled, and the following slot is
                ' reset too.
                Display_Zuwahl(Motor) = (Display_Zuwahl(Motor) And Not 1)
                Display_Zuwahl(Motor) = 0
                optOnTop.Checked = False
                optAnpassung.Checked = False
                fraWasser.Enabled = False
                Display_Zuwahl(Motor + 1) = 0
            End If
            ' Motor names are rebuilt so the add-on state shows in the motor list right away.
            Build_MotorNames()
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOnTop.Click
        Try
            ' Bits 2 and 4 are kept exclusive: the other option's bit is cleared first, so 7
            ' becomes 3 when on-top is checked.
            Display_Zuwahl(Motor) = Display_Zuwahl(Motor) And Not 4
            If sender.Checked = True Then
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) Or 2
            Else
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) And Not 2
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optAnpassung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnpassung.Click
        Try
            ' Mirror of optOnTop_Click: bit 2 is cleared first, then bit 4 follows the option,
            ' e.g. 3 becomes 5 when checked.
            Display_Zuwahl(Motor) = Display_Zuwahl(Motor) And Not 2
            If sender.Checked = True Then
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) Or 4
            Else
                Display_Zuwahl(Motor) = Display_Zuwahl(Motor) And Not 4
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
