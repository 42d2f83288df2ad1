' Loads the selection settings for a vending-machine setup control from the m_IData store,
' including currency, decimal places, cold-water flag, product texts, selection-to-shaft mapping,
' lock states, display labels and prices. It pushes currency and precision into every price
' display, and on a flagged new start it rebuilds the add-on and product button grids from
' newKurzbezeichner, spacing product rows by the number of main shafts. WahlReset clears
' highlights and the display text before that rebuild. ToolTipSchächte sets German or English
' tooltips and, once a selection is active, enables product buttons that have text. Each method
' catches its own exceptions and reports them through Fehler.Meldung instead of passing them on.
Imports FehlerMeldung

Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

#Region "Declaration"

#End Region

#Region "Zuordnungen Wahlen lesen"

    ''' <summary>
    ''' Reads each setting by key, keeping both the item and its string value in parallel arrays,
    ''' then calls the display, price and settings routines last. An exception at any step skips
    ''' everything after it, including those final calls.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()

        Try


            '============================= Nachkommastellen und Währung lesen ===============================

            Nachkommastellen = m_IData.Item("Nachkommastellen")
            Währung = m_IData.Item("Waehrung")

            ' CInt fails on non-numeric text; the Catch below then stops the rest of the load.
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            ' Only Preisanzeige controls exactly one level inside a Panel of pnlAlleAnwahlen are
            ' reached; deeper nesting is not searched.
            For Each cntr As Control In pnlAlleAnwahlen.Controls
                If TypeOf cntr Is Panel Then
                    For Each ctrl As Object In cntr.Controls
                        If TypeOf ctrl Is Preisanzeige Then
                            DirectCast(ctrl, Preisanzeige).Währung = strWährung
                            DirectCast(ctrl, Preisanzeige).DecimalPlaces = intNachkommastellen
                            DirectCast(ctrl, Preisanzeige).Increment = PreisincrementCis(intNachkommastellen)
                        End If
                    Next
                End If
            Next
            ' Becherpreis is not inside those panels, so it gets the same currency, precision and
            ' step separately.
            Becherpreis.Währung = strWährung
            Becherpreis.DecimalPlaces = intNachkommastellen
            Becherpreis.Increment = PreisincrementCis(intNachkommastellen)

            Variante = m_IData.Item("Variante")
            Dim Milchvariante As String = Variante.m_strValue

            'Kaltwasser
            Dim Kaltwasser As Boolean
            ' Only these five machine types carry the flag: bit value 4 of Zusatz means cold
            ' water, e.g. "6" (binary 110) gives True and "3" (011) gives False.
            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or
                MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CFT Or _
                    MachTyp = MACHTYPE_DEF.MT_CFS Then
                Zusatz = m_IData.Item("Zusatz")
                If (Convert.ToInt32(Zusatz.m_strValue) And 4) <> 0 Then Kaltwasser = True Else Kaltwasser = False
            Else
                Kaltwasser = False
            End If
            m_IData.Kaltwasser = Kaltwasser
            'Produkttext auslesen
            Dim I As Integer
            ' Keys are 1-based, so index 0 holds Produkttext_1 and index 108 holds
            ' Produkttext_109.
            For I = 0 To 108
                Produkttext(I) = m_IData.Item("Produkttext_" & I + 1)
                StrProdukttext(I) = Produkttext(I).m_strValue
            Next

            ' The grid is rebuilt only when flagged; b_newKurzbezeichner is reset here but
            ' boolFrameNewStart is left as it is.
            If (boolFrameNewStart Or b_newKurzbezeichner) Then
                b_newKurzbezeichner = False
                ' Cleared because the product loop below refills it with fresh consecutive codes.
                SelectProduktIndex.Clear()

                WahlReset()

                Dim btReihe As Byte = newKurzbezeichner.AnzahlMainSchächte
                Dim btZuwahl As Byte = newKurzbezeichner.AnzahlZuwahlen

                Dim intOffset As Integer = 0
                ' intOffset is both the row pitch and the height of product buttons, so fewer main
                ' shafts give taller rows: 38 shafts give 50, putting rows at Y 16, 66, 116 and so
                ' on.
                If btReihe > 45 And btReihe <= 50 Then
                    intOffset = 42
                ElseIf btReihe > 40 And btReihe <= 45 Then
                    intOffset = 46
                ElseIf btReihe > 35 And btReihe <= 40 Then
                    intOffset = 50
                ElseIf btReihe > 30 And btReihe <= 35 Then
                    intOffset = 54
                ElseIf btReihe <= 30 Then
                    intOffset = 58
                End If

                'Relative Lage des Anwahlplatzes
                Dim Anwahlposition As Point() = New Point() _
                                        {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                                         New Point(10, 52), New Point(92, 52), New Point(174, 52), New Point(256, 52), New Point(338, 52), _
                                         New Point(10, 88), New Point(92, 88), New Point(174, 88), New Point(256, 88), New Point(338, 88), _
                                         New Point(10, 124), New Point(92, 124), New Point(174, 124), New Point(256, 124), New Point(338, 124), _
                                         New Point(10, 160), New Point(92, 160), New Point(174, 160), New Point(256, 160), New Point(338, 160), _
                                         New Point(10, 196), New Point(92, 196), New Point(174, 196), New Point(256, 196), New Point(338, 196), _
                                         New Point(10, 232), New Point(92, 232), New Point(174, 232), New Point(256, 232), New Point(338, 232)}
                ' Fifty slots in five columns at X 10 to 338, 82 pixels apart, with rows intOffset
                ' apart; the fixed Anwahlposition table above uses a 36-pixel pitch to match the
                ' 36-high add-on buttons.
                Dim AnwahlpositionZusatzReihe As Point() = New Point(49) _
                        {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                         New Point(10, 16 + intOffset), New Point(92, 16 + intOffset), New Point(174, 16 + intOffset), New Point(256, 16 + intOffset), New Point(338, 16 + intOffset), _
                         New Point(10, 16 + 2 * intOffset), New Point(92, 16 + 2 * intOffset), New Point(174, 16 + 2 * intOffset), New Point(256, 16 + 2 * intOffset), New Point(338, 16 + 2 * intOffset), _
                         New Point(10, 16 + 3 * intOffset), New Point(92, 16 + 3 * intOffset), New Point(174, 16 + 3 * intOffset), New Point(256, 16 + 3 * intOffset), New Point(338, 16 + 3 * intOffset), _
                         New Point(10, 16 + 4 * intOffset), New Point(92, 16 + 4 * intOffset), New Point(174, 16 + 4 * intOffset), New Point(256, 16 + 4 * intOffset), New Point(338, 16 + 4 * intOffset), _
                         New Point(10, 16 + 5 * intOffset), New Point(92, 16 + 5 * intOffset), New Point(174, 16 + 5 * intOffset), New Point(256, 16 + 5 * intOffset), New Point(338, 16 + 5 * intOffset), _
                         New Point(10, 16 + 6 * intOffset), New Point(92, 16 + 6 * intOffset), New Point(174, 16 + 6 * intOffset), New Point(256, 16 + 6 * intOffset), New Point(338, 16 + 6 * intOffset), _
                         New Point(10, 16 + 7 * intOffset), New Point(92, 16 + 7 * intOffset), New Point(174, 16 + 7 * intOffset), New Point(256, 16 + 7 * intOffset), New Point(338, 16 + 7 * intOffset), _
                         New Point(10, 16 + 8 * intOffset), New Point(92, 16 + 8 * intOffset), New Point(174, 16 + 8 * intOffset), New Point(256, 16 + 8 * intOffset), New Point(338, 16 + 8 * intOffset), _
                         New Point(10, 16 + 9 * intOffset), New Point(92, 16 + 9 * intOffset), New Point(174, 16 + 9 * intOffset), New Point(256, 16 + 9 * intOffset), New Point(338, 16 + 9 * intOffset)}


                Dim AnwahlDifferenzZuwahl As Size
                Dim AnwahlDifferenzProdukte As Size
                Dim ZusatzCheckZuwahl As Integer
                Dim ZusatzCheckProdukte As Integer
                Dim SpaltenzaehlerZuwahl As Integer = 0
                Dim SpaltenzaehlerProdukte As Integer = 0
                fraZuwahl.Controls.Clear()
                fraProdukte.Controls.Clear()
                Dim intWahlCodierung As Integer = 0
                ' Selection numbers 1 to 99 are tried in ascending order; numbers under 15 or over
                ' 70 become add-on buttons, 15 to 70 become product buttons, and each takes the
                ' next free slot of its grid.
                For I = 1 To 99
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(I)) Then
                        If I < 15 Or I > 70 Then
                            Dim btnZuwahl As New CheckBox
                            btnZuwahl.Appearance = Appearance.Button
                            btnZuwahl.ForeColor = Color.Red
                            btnZuwahl.TextAlign = ContentAlignment.MiddleCenter
                            ' TabIndex carries the selection number; ToolTipSchächte reads it back
                            ' as the short-name key.
                            btnZuwahl.TabIndex = I
                            btnZuwahl.Text = newKurzbezeichner.HGKurzbezeichner(btnZuwahl.TabIndex.ToString).ProduktkurzbezeichnerDE
                            btnZuwahl.Size = New Size(82, 36)
                            btnZuwahl.Location = Anwahlposition(SpaltenzaehlerZuwahl)
                            ' Buttons start disabled; ToolTipSchächte later enables product
                            ' buttons, never add-on buttons.
                            btnZuwahl.Enabled = False
                            fraZuwahl.Controls.Add(btnZuwahl)
                            AddHandler btnZuwahl.Click, AddressOf SchachtClick
                            SpaltenzaehlerZuwahl += 1
                            ' Slots fill in order, so after the loop this is the Y of the last
                            ' add-on row.
                            ZusatzCheckZuwahl = btnZuwahl.Location.Y
                        Else
                            Dim btnProdukt As New CheckBox
                            btnProdukt.Appearance = Appearance.Button
                            btnProdukt.ForeColor = Color.Red
                            btnProdukt.TextAlign = ContentAlignment.MiddleCenter
                            btnProdukt.TabIndex = I
                            ' Codes are consecutive in number order, e.g. products 15, 17 and 20
                            ' get codes 0, 1 and 2.
                            SelectProduktIndex.Add(I, intWahlCodierung)
                            intWahlCodierung += 1
                            btnProdukt.Text = newKurzbezeichner.HGKurzbezeichner(btnProdukt.TabIndex.ToString).ProduktkurzbezeichnerDE
                            btnProdukt.Size = New Size(82, intOffset)
                            btnProdukt.Location = AnwahlpositionZusatzReihe(SpaltenzaehlerProdukte)
                            btnProdukt.Enabled = False
                            fraProdukte.Controls.Add(btnProdukt)
                            AddHandler btnProdukt.Click, AddressOf SchachtClick
                            SpaltenzaehlerProdukte += 1
                            ZusatzCheckProdukte = btnProdukt.Location.Y
                        End If
                    End If
                Next
                ' Frame height is the last row's Y plus 40, a 36-pixel button plus margin; with no
                ' add-ons the height is 40.
                AnwahlDifferenzZuwahl = New Size(fraZuwahl.Size.Width, ZusatzCheckZuwahl + 40)
                fraZuwahl.Size = AnwahlDifferenzZuwahl
                ' The product frame is moved to sit 10 pixels below the resized add-on frame.
                fraProdukte.Location = New Point(fraProdukte.Location.X, fraZuwahl.Location.Y + fraZuwahl.Size.Height + 10)
                ' With intOffset 50 and 12 products the last row is at Y 116, so the height is 116
                ' + 50 + 10 = 176.
                AnwahlDifferenzProdukte = New Size(fraProdukte.Size.Width, ZusatzCheckProdukte + intOffset + 10)
                fraProdukte.Size = AnwahlDifferenzProdukte
            End If

            ' Two banks of 21 selections: z = 0 reads Wahl_1 to Wahl_21, z = 1 reads Wahl_31 to
            ' Wahl_51.
            Dim z, j As Integer
            For z = 0 To 1
                If z = 0 Then
                    j = 1
                ElseIf z = 1 Then
                    j = 31
                End If
                For I = 0 To 20
                    WahlZuSchacht(z, I) = m_IData.Item("Wahl_" & j + I)
                    Dim strSchacht As String = WahlZuSchacht(z, I).m_strValue
                    ' Every occurrence of "89" is removed wherever it appears, e.g. "8912" becomes
                    ' "12", and the cleaned text goes into both arrays.
                    strSchacht = strSchacht.Replace("89", "")
                    Schachtzuordnung(z, I) = strSchacht
                    VergleichSchacht(z, I) = strSchacht
                    SperrenWahl(z, I) = m_IData.Item("SperrenWahl_" & j + I)
                    WahlStatus(z, I) = SperrenWahl(z, I).m_strValue
                Next I
            Next

            'Sperrzeiten
            SperrzeitenAktiv = m_IData.Item("Sperrzeiten0")
            ' Only the exact value "0" disables Einstellungen; any other value enables it.
            If SperrzeitenAktiv.m_strValue = "0" Then
                Einstellungen.Enabled = False
            Else
                Einstellungen.Enabled = True
            End If
            'Displaybeschriftung
            For I = 0 To 1
                ' j is reused from the bank loop; 60 entries are addressed as I*30+j with 1-based
                ' keys, e.g. I = 1, j = 4 gives index 34 and key WahlBez_35.
                For j = 0 To 29

                    Displaybezeichnung(I * 30 + j) = m_IData.Item("WahlBez_" & (I * 30 + j) + 1)
                    ' Missing items are skipped, leaving the earlier string value in place.
                    If Not IsNothing(Displaybezeichnung(I * 30 + j)) Then StrDisplaybezeichnung(I * 30 + j) = Displaybezeichnung(I * 30 + j).m_strValue

                    Preis1(I * 30 + j) = m_IData.Item("WahlPreis1_" & (I * 30 + j) + 1)
                    If Not IsNothing(Preis1(I * 30 + j)) Then StrPreis1(I * 30 + j) = Formatausgabe(CSng(Preis1(I * 30 + j).m_strValue), intNachkommastellen)
                    ' Eva5_0 reads two price levels; every other state reads a cash price and two
                    ' price lists instead.
                    If EvaState = newEvaState.Eva5_0 Then
                        Preis2(I * 30 + j) = m_IData.Item("WahlPreis2_" & (I * 30 + j) + 1)
                        If Not IsNothing(Preis2(I * 30 + j)) Then StrPreis2(I * 30 + j) = Formatausgabe(CSng(Preis2(I * 30 + j).m_strValue), intNachkommastellen)
                    Else
                        PreisCash(I * 30 + j) = m_IData.Item("WahlPreis_Cash_" & (I * 30 + j) + 1)
                        If Not IsNothing(PreisCash(I * 30 + j)) Then StrPreisCash(I * 30 + j) = Formatausgabe(CSng(PreisCash(I * 30 + j).m_strValue), intNachkommastellen)
                        PreisListe1(I * 30 + j) = m_IData.Item("WahlPreis_PL1_" & (I * 30 + j) + 1)
                        If Not IsNothing(PreisListe1(I * 30 + j)) Then StrPreisListe1(I * 30 + j) = Formatausgabe(CSng(PreisListe1(I * 30 + j).m_strValue), intNachkommastellen)
                        PreisListe2(I * 30 + j) = m_IData.Item("WahlPreis_PL2_" & (I * 30 + j) + 1)
                        If Not IsNothing(PreisListe2(I * 30 + j)) Then StrPreisListe2(I * 30 + j) = Formatausgabe(CSng(PreisListe2(I * 30 + j).m_strValue), intNachkommastellen)
                    End If
                Next
            Next

            ' Called only after all label and price arrays above have been filled.
            DefaultDisplayBezeichnungen()
            PreiseForWahl()

            EinstellungenWahlen()

        Catch ex As Exception
            ' Reported as a Ziel error and the method returns normally, with the settings partly
            ' loaded.
            Fehler.Meldung(Fehler.Art.Ziel, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "alle Schächte in Ausgangsposition"

    ''' <summary>
    ''' Resets every UserControl one level inside the panels to a white background and clears the
    ''' selection flag and display text; called before the buttons are rebuilt.
    ''' </summary>
    Private Sub WahlReset()
        Try
            For Each cntr As Object In pnlAlleAnwahlen.Controls
                If TypeOf cntr Is Panel Then
                    For Each ctrl As Object In cntr.Controls
                        If TypeOf ctrl Is UserControl Then
                            DirectCast(ctrl, UserControl).BackColor = Color.White
                        End If
                    Next
                End If
            Next
            Auswahlbetätigt = False
            txtDisplay.Clear()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Ziel, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Tooltipps für die Wahlen"

    ''' <summary>
    ''' Tooltip text is looked up by each button's TabIndex, so it depends on the same
    ''' newKurzbezeichner that built the buttons.
    ''' </summary>
    Private Sub ToolTipSchächte()

        Try
            For Each cntr As Control In fraZuwahl.Controls
                If TypeOf cntr Is CheckBox Then
                    Dim chk As CheckBox = TryCast(cntr, CheckBox)
                    ' Only the exact text "Deutsch" selects German descriptions; any other country
                    ' code gets English.
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(chk, newKurzbezeichner.HGKurzbezeichner(chk.TabIndex.ToString).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(chk, newKurzbezeichner.HGKurzbezeichner(chk.TabIndex.ToString).BezeichnungEN)
                    End If
                End If
            Next

            For Each cntr As Control In fraProdukte.Controls
                If TypeOf cntr Is CheckBox Then
                    Dim chk As CheckBox = TryCast(cntr, CheckBox)
                    ' Enabling only happens while a selection is active; otherwise each button
                    ' keeps its current state.
                    If Auswahlbetätigt Then
                        ' A product button with no text is disabled.
                        If Not chk.Text = Nothing Then
                            chk.Enabled = True
                        Else
                            chk.Enabled = False
                        End If
                    End If
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(chk, newKurzbezeichner.HGKurzbezeichner(chk.TabIndex.ToString).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(chk, newKurzbezeichner.HGKurzbezeichner(chk.TabIndex.ToString).BezeichnungEN)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Reported as a Zugriff error, unlike the Ziel errors of the other two methods.
            Fehler.Meldung(Fehler.Art.Zugriff, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region


End Class
