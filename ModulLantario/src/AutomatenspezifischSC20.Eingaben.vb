' Backs the machine-specific settings page of the SC20 form. When the control becomes visible, it
' takes the data object from its SC20 parent, has AutomatenspezifischWerteLesen fill the fields,
' and sets the tooltips in German or English. When focus leaves an edit field, the field hands its
' stored value and its new text to DataCompare, and leaving the whole control calls DataSave. Card
' numbers pass through a numeric filter on every text change into the strKartennummer buffer, and
' the card handlers address Kartennummer, Kartencode, strPin and strStatus by the sender's
' TabIndex. Every handler catches its exceptions and reports them through Fehler.Meldung, so none
' escape to the event source.
Imports FehlerMeldung

Partial Public Class AutomatenspezifischSC20
    Inherits UserControl

#Region "Form-Events"
    ''' <summary>
    ''' VisibleChanged is raised on both show and hide, and only the show path does work. The read
    ''' comes before the tooltip setup, so an exception during the read jumps straight to the catch
    ''' and no tooltips are set on that show.
    ''' </summary>
    Private Sub AutomatenspezifischSC20_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Lets queued window messages, such as painting, be processed before the read starts.
            Application.DoEvents()
            If Me.Visible = True Then
                InputLog("Start AutomatenspezifischSC20")
                ' Only an SC20 parent supplies the data object. Under any other parent, or with no
                ' parent form, obj and m_IData keep whatever they held before and no values are
                ' read, but the tooltips below are still set.
                If TypeOf Me.ParentForm Is SC20 Then
                    obj = Me.ParentForm
                    If obj IsNot Nothing Then
                        ' The data object is fetched again each time the control is shown under an
                        ' SC20 parent. It is assigned before the read that follows, so the read
                        ' works on the parent's current object.
                        m_IData = obj.getDataObj
                        Application.DoEvents()
                        AutomatenspezifischWerteLesen()
                    End If

                End If
                ' The wait cursor covers only the tooltip setup, which runs again on every show;
                ' the read above has already finished by this point.
                Me.Cursor = Cursors.WaitCursor
                ' CountryCode must match "Deutsch" or "Englisch" exactly. Any other value skips
                ' both branches and leaves the tooltips as they were.
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(txtAutomatentyp, "Typ des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtVersion, "Version des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtNachkommastellen, "Nachkommastellen des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Automatennummer des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtVariante, "Variante des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Servicetelefonnummer für den Störungsfall")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Telefonnummer bei der sich der ausgelesene Automat im Fehlerfall meldet")
                    ToolTipInfo.SetToolTip(cboLändercode, "Ländercode auf den der ausgelesene Automat eingestellt ist")
                    ToolTipInfo.SetToolTip(cboWährung, "Währung auf die der ausgelesene Automat eingestellt ist")

                    ' Each of the ten cards has a name box, a number box, a PIN box and two option
                    ' buttons. The German and English branches set tooltips on the same controls
                    ' in the same order.
                    ToolTipInfo.SetToolTip(txtKarte1, "Erste Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte2, "Zweite Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte3, "Dritte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte4, "Vierte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte5, "Fünfte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte6, "Sechste Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte7, "Siebte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte8, "Achte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte9, "Neunte Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKarte10, "Zehnte Türöffnerkarte")

                    ToolTipInfo.SetToolTip(txtKartennummer1, "Kartennummer der ersten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer2, "Kartennummer der zweiten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer3, "Kartennummer der dritten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer4, "Kartennummer der vierten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer5, "Kartennummer der fünften Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer6, "Kartennummer der sechsten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer7, "Kartennummer der siebten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer8, "Kartennummer der achten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer9, "Kartennummer der neunten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtKartennummer10, "Kartennummer der zehnten Türöffnerkarte")

                    ToolTipInfo.SetToolTip(txtPin1, "PIN der ersten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin2, "PIN der zweiten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin3, "PIN der dritten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin4, "PIN der vierten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin5, "PIN der fünften Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin6, "PIN der sechsten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin7, "PIN der siebten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin8, "PIN der achten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin9, "PIN der neunten Türöffnerkarte")
                    ToolTipInfo.SetToolTip(txtPin10, "PIN der zehnten Türöffnerkarte")

                    ' Each card has a Techniker and a Betreuer option. The card's Leave handler
                    ' further down reads strStatus for that card, not the checked state of these
                    ' buttons.
                    ToolTipInfo.SetToolTip(optTechniker1, "Status der ersten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker2, "Status der zweiten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker3, "Status der dritten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker4, "Status der vierten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker5, "Status der fünften Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker6, "Status der sechsten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker7, "Status der siebten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker8, "Status der achten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker9, "Status der neunten Türöffnerkarte auf Techniker setzen")
                    ToolTipInfo.SetToolTip(optTechniker10, "Status der zehnten Türöffnerkarte auf Techniker setzen")

                    ToolTipInfo.SetToolTip(optBetreuer1, "Status der ersten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer2, "Status der zweiten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer3, "Status der dritten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer4, "Status der vierten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer5, "Status der fünften Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer6, "Status der sechsten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer7, "Status der siebten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer8, "Status der achten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer9, "Status der neunten Türöffnerkarte auf Betreuer setzen")
                    ToolTipInfo.SetToolTip(optBetreuer10, "Status der zehnten Türöffnerkarte auf Betreuer setzen")
                ElseIf CountryCode = "Englisch" Then
                    ' Mirrors the German branch control for control, so a new field needs a
                    ' tooltip added in both branches.
                    ToolTipInfo.SetToolTip(txtAutomatentyp, "Type of machine being read out")
                    ToolTipInfo.SetToolTip(txtVersion, "Version of machine being read out")
                    ToolTipInfo.SetToolTip(txtNachkommastellen, "Digits after comma of machine being read out")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Machine number of machine being read out")
                    ToolTipInfo.SetToolTip(txtVariante, "Variant of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Service phone number for emergencies")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Phone number machine contacts in case of emergency")
                    ToolTipInfo.SetToolTip(cboLändercode, "Country code of machine being read out")
                    ToolTipInfo.SetToolTip(cboWährung, "Currency of machine being read out")

                    ToolTipInfo.SetToolTip(txtKarte1, "First door opening card")
                    ToolTipInfo.SetToolTip(txtKarte2, "Second door opening card")
                    ToolTipInfo.SetToolTip(txtKarte3, "Third door opening card")
                    ToolTipInfo.SetToolTip(txtKarte4, "Forth door opening card")
                    ToolTipInfo.SetToolTip(txtKarte5, "Fifth door opening card")
                    ToolTipInfo.SetToolTip(txtKarte6, "Sixth door opening card")
                    ToolTipInfo.SetToolTip(txtKarte7, "Seventh door opening card")
                    ToolTipInfo.SetToolTip(txtKarte8, "Eighth door opening card")
                    ToolTipInfo.SetToolTip(txtKarte9, "Nineth door opening card")
                    ToolTipInfo.SetToolTip(txtKarte10, "Tenth door opening card")

                    ToolTipInfo.SetToolTip(txtKartennummer1, "Card number of first door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer2, "Card number of second door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer3, "Card number of third door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer4, "Card number of forth door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer5, "Card number of fifth door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer6, "Card number of sixth door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer7, "Card number of seventh door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer8, "Card number of eighth door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer9, "Card number of nineth door opening card")
                    ToolTipInfo.SetToolTip(txtKartennummer10, "Card number of tenth door opening card")

                    ToolTipInfo.SetToolTip(txtPin1, "PIN of first door opening card")
                    ToolTipInfo.SetToolTip(txtPin2, "PIN of second door opening card")
                    ToolTipInfo.SetToolTip(txtPin3, "PIN of third door opening card")
                    ToolTipInfo.SetToolTip(txtPin4, "PIN of forth door opening card")
                    ToolTipInfo.SetToolTip(txtPin5, "PIN of fifth door opening card")
                    ToolTipInfo.SetToolTip(txtPin6, "PIN of sixth door opening card")
                    ToolTipInfo.SetToolTip(txtPin7, "PIN of seventh door opening card")
                    ToolTipInfo.SetToolTip(txtPin8, "PIN of eighth door opening card")
                    ToolTipInfo.SetToolTip(txtPin9, "PIN of nineth door opening card")
                    ToolTipInfo.SetToolTip(txtPin10, "PIN of tenth door opening card")

                    ToolTipInfo.SetToolTip(optTechniker1, "Set status of first door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker2, "Set status of second door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker3, "Set status of third door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker4, "Set status of forth door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker5, "Set status of fifth door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker6, "Set status of sixth door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker7, "Set status of seventh door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker8, "Set status of eighth door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker9, "Set status of nineth door opening card to technician")
                    ToolTipInfo.SetToolTip(optTechniker10, "Set status of tenth door opening card to technician")

                    ToolTipInfo.SetToolTip(optBetreuer1, "Set status of first door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer2, "Set status of second door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer3, "Set status of third door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer4, "Set status of forth door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer5, "Set status of fifth door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer6, "Set status of sixth door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer7, "Set status of seventh door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer8, "Set status of eighth door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer9, "Set status of nineth door opening card to user")
                    ToolTipInfo.SetToolTip(optBetreuer10, "Set status of tenth door opening card to user")
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch x As Exception
            ' Failures while showing are reported with the NichtdefinierterFehlerOhneExit kind and
            ' "KeinAutomat" as second argument. The edit handlers below use NichtdefinierterFehler
            ' with an empty second argument instead.
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehlerOhneExit, "KeinAutomat", x.Message, x.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Leave event of the whole user control rather than of a single field. It writes
    ''' the closing log entry and then hands over to DataSave.
    ''' </summary>
    Private Sub AutomatenspezifischCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            InputLog("Ende AutomatenspezifischSC20")
            ' Processes pending window messages, such as queued events, before DataSave runs.
            Application.DoEvents()
            DataSave()
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub cboLändercode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLändercode.Leave
        Try
            ' The combo text is first converted by StringToLändercode, so Ländercode is compared
            ' in its converted form. The currency handler below passes its raw combo text instead.
            DataCompare(Ländercode, StringToLändercode(cboLändercode.Text))
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub cboWährung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWährung.Leave
        Try
            DataCompare(Währung, cboWährung.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtTelefonnummer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummer.Leave
        Try
            ' An empty box is replaced by a single space before the comparison, so DataCompare
            ' never receives a zero-length service number. Writing Text here also changes what the
            ' user sees in the box.
            If txtTelefonnummer.Text.Length = 0 Then txtTelefonnummer.Text = " "
            DataCompare(Telefonnummer, txtTelefonnummer.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtTelefonnummerRZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummerRZ.Leave
        Try
            ' Same single-space rule as the service number: an empty box becomes " " both on
            ' screen and in the comparison.
            If txtTelefonnummerRZ.Text.Length = 0 Then txtTelefonnummerRZ.Text = " "
            DataCompare(TelefonnummerRZ, txtTelefonnummerRZ.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtAutomatenNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutomatenNr.Leave
        Try
            ' An empty machine number falls back to "SIE0". That value is written into the box and
            ' compared exactly as if it had been typed.
            If txtAutomatenNr.Text.Length = 0 Then txtAutomatenNr.Text = "SIE0"
            DataCompare(AutomatenNr, txtAutomatenNr.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtVariante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVariante.Leave
        Try
            ' Variante, CodeA and CodeB pass their text unchanged, empty text included, with no
            ' default substituted.
            DataCompare(Variante, txtVariante.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtCodeA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeA.Leave
        Try
            DataCompare(CodeA, txtCodeA.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtCodeB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeB.Leave
        Try
            DataCompare(CodeB, txtCodeB.Text)
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all ten card-number boxes. Because sender is declared as Object, Text,
    ''' TextLength, Select and TabIndex are resolved at run time on the actual TextBox.
    ''' </summary>
    Private Sub txtKartennummer1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartennummer1.TextChanged, txtKartennummer2.TextChanged, txtKartennummer3.TextChanged, txtKartennummer4.TextChanged, txtKartennummer5.TextChanged, txtKartennummer6.TextChanged, txtKartennummer7.TextChanged, txtKartennummer8.TextChanged, txtKartennummer9.TextChanged, txtKartennummer10.TextChanged
        Try
            ' IsNumeric returns False for empty text, so clearing the box also shows the message.
            ' Anything IsNumeric accepts passes unchanged, not only plain digits.
            If Not IsNumeric(sender.Text) Then
                If CountryCode = "Deutsch" Then
                    MyMsg("Kartennummer muß numerisch sein.", MsgBoxStyle.Critical)
                Else
                    MyMsg("Cardnumber must be numeric.", MsgBoxStyle.Critical)
                End If
                ' Comparing a string with = treats Nothing as empty, so both tests match the same
                ' empty text.
                If sender.Text = vbNullString Or sender.Text = String.Empty Then
                    ' Assigning the number 0 gives the text "0" and raises TextChanged again. That
                    ' nested call finds "0" numeric and stores it in the buffer, and then the
                    ' outer call stores it once more.
                    sender.Text = 0
                    ' Places the caret after the single "0" so typing continues behind it.
                    sender.Select(1, 1)
                Else
                    ' Removes the last character and re-raises TextChanged, so the check repeats
                    ' on the shorter text until it passes. For example, typing "x" after "12"
                    ' gives "12x", which is cut to "12"; the nested call then finds "12" numeric
                    ' and stores it.
                    sender.Text = sender.Text.Remove(sender.TextLength - 1, 1)
                    ' Moves the caret to the end of the shortened text.
                    sender.Select(sender.TextLength, 1)
                End If
            End If
            ' The buffer slot is the box's TabIndex, so each number box's tab index must equal its
            ' card's slot in strKartennummer and Kartennummer. Changing the tab order in the
            ' designer moves the data into other slots.
            strKartennummer(sender.TabIndex) = sender.Text
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    Private Sub txtKartennummer1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartennummer1.Leave, txtKartennummer2.Leave, txtKartennummer3.Leave, txtKartennummer4.Leave, txtKartennummer5.Leave, txtKartennummer6.Leave, txtKartennummer7.Leave, txtKartennummer8.Leave, txtKartennummer9.Leave, txtKartennummer10.Leave
        Try
            ' Reads the buffer filled by the TextChanged handler above rather than the box text,
            ' using the same TabIndex slot on both sides.
            DataCompare(Kartennummer(sender.TabIndex), strKartennummer(sender.TabIndex))
        Catch x As Exception
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Serves the PIN boxes and both status options of every card, so leaving any of them triggers
    ''' a comparison of that card's code.
    ''' </summary>
    Private Sub txtPin1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPin1.Leave, txtPin2.Leave, txtPin3.Leave, txtPin4.Leave, txtPin5.Leave, txtPin6.Leave, txtPin7.Leave, txtPin8.Leave, txtPin9.Leave, txtPin10.Leave, optBetreuer1.Leave, optTechniker1.Leave, optBetreuer2.Leave, optTechniker2.Leave, optBetreuer3.Leave, optTechniker3.Leave, optBetreuer4.Leave, optTechniker4.Leave, optBetreuer5.Leave, optTechniker5.Leave, optBetreuer6.Leave, optTechniker6.Leave, optBetreuer7.Leave, optTechniker7.Leave, optBetreuer8.Leave, optTechniker8.Leave, optBetreuer9.Leave, optTechniker9.Leave, optBetreuer10.Leave, optTechniker10.Leave
        Try
            ' Kartencode is compared with the PIN text followed directly by the status text, with
            ' no separator between them. No control text is read here, so strPin and strStatus
            ' must already hold the edits when focus leaves. A card's PIN box and both of its
            ' option buttons must share the same TabIndex slot.
            DataCompare(Kartencode(sender.TabIndex), strPin(sender.TabIndex) & strStatus(sender.TabIndex))
        Catch x As Exception
            ' A failed comparison is reported and swallowed, so focus still moves on.
            Fehler.Meldung(Fehler.Art.NichtdefinierterFehler, "", x.Message, x.StackTrace)
        End Try
    End Sub
#End Region

End Class
