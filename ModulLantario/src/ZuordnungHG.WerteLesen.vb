' Reads the stored settings for this control from m_IData by key and spreads them over the price
' displays, the selection buttons and several per-selection arrays. ZuordnungWerteLesen runs in a
' fixed order: currency and decimal places first, then product texts, then (only on project start
' or after new short names) a rebuild of the Zuwahl and product buttons, then the lock settings,
' and last the assignment and price values. Only after all arrays are filled does it call the
' follow-up methods. Any exception stops the whole run, reports an error and disposes the control.
Option Explicit On

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Einstellungen aus der Datenbank lesen, soweit diese schon dort vorhanden sind!
    ''' Beispiel: Sperrenwahl
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        ' One Try covers the whole method, so one missing key or non-numeric value (CInt, CSng)
        ' aborts every later step and ends in the Catch block, which disposes the control.
        Try
            Nachkommastellen = m_IData.DataObjekt("Nachkommastellen")
            Währung = m_IData.DataObjekt("Waehrung")
            ' The decimal places arrive as a string and are converted with CInt, e.g. "2" becomes
            ' 2; text that is not a number throws here before any display is touched.
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            ' The raw stored currency value goes through ConvertWährung, and only the converted
            ' string is handed to the displays below.
            strWährung = ConvertWährung(Währung.m_strValue)

            SondereinstellungenB = m_IData.DataObjekt("SondereinstellungenB")
            strSondereinstellungenb = SondereinstellungenB.m_strValue

            ' The touch variant takes precedence: when boolMitTouch is set, none of the MachTyp
            ' branches run, even for a matching machine type.
            If boolMitTouch Then
                ' The price data is filled field by field in a local variable and then handed to
                ' Preiswerte in one assignment.
                Dim pds As Anwahl_Touch.PreisDaten
                pds.Währung = strWährung
                pds.DecimalPlaces = intNachkommastellen
                ' The step size comes from PreisincrementCis with the same decimal places; every
                ' price display in this method gets the same three values.
                pds.Increment = PreisincrementCis(intNachkommastellen)
                Anwahl_Touch1.Preiswerte = pds
            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                'Schleife über alle Preisanzeigen...
                Dim tmpPr As Preisanzeige
                Dim tmpCtr As Control
                ' Only direct children of pnlPreise are visited, and the type test skips every
                ' control that is not a Preisanzeige.
                For Each tmpCtr In pnlPreise.Controls
                    If TypeOf tmpCtr Is Preisanzeige Then
                        tmpPr = CType(tmpCtr, Preisanzeige)
                        tmpPr.Währung = strWährung
                        tmpPr.DecimalPlaces = intNachkommastellen
                        tmpPr.Increment = PreisincrementCis(intNachkommastellen)
                    End If
                Next
            ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                'Schleife über alle Wahl_SiCu
                Dim tmpPr As Wahl_SielCup
                Dim tmpCtr As Control
                ' For this machine type each Wahl_SielCup carries a single price display,
                ' Preisanzeige1.
                For Each tmpCtr In Anwahl_SielCup1.pnlWahl.Controls
                    If TypeOf tmpCtr Is Wahl_SielCup Then
                        tmpPr = CType(tmpCtr, Wahl_SielCup)
                        tmpPr.Preisanzeige1.Währung = strWährung
                        tmpPr.Preisanzeige1.DecimalPlaces = intNachkommastellen
                        tmpPr.Preisanzeige1.Increment = PreisincrementCis(intNachkommastellen)
                    End If
                Next
            ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                ' For CIS and CVS only the Wahl_32 layout is updated here; other selection types,
                ' and MT_CVS_TS01, leave these displays as they are.
                If WahlTyp = Wahl_Typen.Wahl_32 Then
                    'Schleife über alle Wahl_Sigusto32
                    Dim tmpPr As Wahl_Sigusto32
                    Dim tmpCtr As Control
                    For Each tmpCtr In Anwahl_Sigusto32_1.pnlWahl.Controls
                        If TypeOf tmpCtr Is Wahl_Sigusto32 Then
                            tmpPr = CType(tmpCtr, Wahl_Sigusto32)
                            ' Each Wahl_Sigusto32 has two price displays, A and B, and both
                            ' receive identical settings.
                            tmpPr.PreisanzeigeA.Währung = strWährung
                            tmpPr.PreisanzeigeA.DecimalPlaces = intNachkommastellen
                            tmpPr.PreisanzeigeA.Increment = PreisincrementCis(intNachkommastellen)

                            tmpPr.PreisanzeigeB.Währung = strWährung
                            tmpPr.PreisanzeigeB.DecimalPlaces = intNachkommastellen
                            tmpPr.PreisanzeigeB.Increment = PreisincrementCis(intNachkommastellen)
                        End If
                    Next
                End If
            End If
            ' Both cup price displays are updated after the branch, for every machine type and
            ' also in touch mode.
            Becherpreis1.Währung = strWährung
            Becherpreis1.DecimalPlaces = intNachkommastellen
            Becherpreis1.Increment = PreisincrementCis(intNachkommastellen)

            Becherpreis2.Währung = strWährung
            Becherpreis2.DecimalPlaces = intNachkommastellen
            Becherpreis2.Increment = PreisincrementCis(intNachkommastellen)

            Variante = m_IData.DataObjekt("Variante")
            Dim strVariante As String
            strVariante = Variante.m_strValue

            ' Indices 0 to 108 read the keys Produkttext_1 to Produkttext_109, so Produkttext must
            ' hold 109 entries.
            For k = 0 To 108 Step 1
                Produkttext(k) = m_IData.DataObjekt("Produkttext_" & k + 1)
            Next

            boolStart = True

            ' The button rebuild runs only on the first call of a project or after new short names
            ' were flagged; the flag is reset at once and ProjektStart after the block, so the
            ' next call skips the rebuild.
            If ProjektStart Or b_newKurzbezeichner Then
                b_newKurzbezeichner = False
                ' SelectProduktIndex is emptied because the loop below refills it with shaft
                ' number to product index.
                SelectProduktIndex.Clear()
                Me.WahlReset(True) 'Anwahl zurücksetzen

                'Produktkurzbezeichnungen aktualisieren
                'Controls ausfüllen
                Dim AnzahlMains As Byte = newKurzbezeichner.AnzahlMainSchächte
                Dim AnzahlZuwahl As Byte = newKurzbezeichner.AnzahlZuwahlen

                Dim AbstandY_produkte As Integer = 0
                ' Row spacing shrinks as main shafts grow: 30 or fewer give 60, 33 give 55, 42
                ' give 45, 50 give 35; more than 50 leaves it at 0.
                If AnzahlMains > 45 And AnzahlMains <= 50 Then
                    AbstandY_produkte = 35
                ElseIf AnzahlMains > 40 And AnzahlMains <= 45 Then
                    AbstandY_produkte = 45
                ElseIf AnzahlMains > 35 And AnzahlMains <= 40 Then
                    AbstandY_produkte = 50
                ElseIf AnzahlMains > 30 And AnzahlMains <= 35 Then
                    AbstandY_produkte = 55
                ElseIf AnzahlMains <= 30 Then
                    AbstandY_produkte = 60
                End If

                'Array füllen mit Punkten
                Dim pZuwahlPos() As Drawing.Point = {New Drawing.Point(10, 16), New Drawing.Point(92, 16), New Drawing.Point(174, 16), New Drawing.Point(256, 16), New Drawing.Point(338, 16), _
                                                     New Drawing.Point(10, 50), New Drawing.Point(92, 50), New Drawing.Point(174, 50), New Drawing.Point(256, 50), New Drawing.Point(338, 50), _
                                                     New Drawing.Point(10, 84), New Drawing.Point(92, 84), New Drawing.Point(174, 84), New Drawing.Point(256, 84), New Drawing.Point(338, 84), _
                                                     New Drawing.Point(10, 118), New Drawing.Point(92, 118), New Drawing.Point(174, 118), New Drawing.Point(256, 118), New Drawing.Point(338, 118), _
                                                     New Drawing.Point(10, 152), New Drawing.Point(92, 152), New Drawing.Point(174, 152), New Drawing.Point(256, 152), New Drawing.Point(338, 152), _
                                                     New Drawing.Point(10, 186), New Drawing.Point(92, 186), New Drawing.Point(174, 186), New Drawing.Point(256, 186), New Drawing.Point(338, 186), _
                                                     New Drawing.Point(10, 220), New Drawing.Point(92, 220), New Drawing.Point(174, 220), New Drawing.Point(256, 220), New Drawing.Point(338, 220)}

                ' Product slots form five columns at x 10, 92, 174, 256 and 338 (82 apart, the
                ' button width) and ten rows at y = 16 + row × spacing, 50 slots in all; slot i
                ' lies in column i Mod 5, row i \ 5. With spacing 45, slot 13 is at (256, 106).
                ' The Zuwahl grid above uses the same columns and seven rows 34 apart, 35 slots.
                Dim pProdukte() As Drawing.Point = {New Drawing.Point(10, 16), New Drawing.Point(92, 16), New Drawing.Point(174, 16), New Drawing.Point(256, 16), New Drawing.Point(338, 16), _
                                                     New Drawing.Point(10, 16 + AbstandY_produkte), New Drawing.Point(92, 16 + AbstandY_produkte), New Drawing.Point(174, 16 + AbstandY_produkte), New Drawing.Point(256, 16 + AbstandY_produkte), New Drawing.Point(338, 16 + AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 2 * AbstandY_produkte), New Drawing.Point(92, 16 + 2 * AbstandY_produkte), New Drawing.Point(174, 16 + 2 * AbstandY_produkte), New Drawing.Point(256, 16 + 2 * AbstandY_produkte), New Drawing.Point(338, 16 + 2 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 3 * AbstandY_produkte), New Drawing.Point(92, 16 + 3 * AbstandY_produkte), New Drawing.Point(174, 16 + 3 * AbstandY_produkte), New Drawing.Point(256, 16 + 3 * AbstandY_produkte), New Drawing.Point(338, 16 + 3 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 4 * AbstandY_produkte), New Drawing.Point(92, 16 + 4 * AbstandY_produkte), New Drawing.Point(174, 16 + 4 * AbstandY_produkte), New Drawing.Point(256, 16 + 4 * AbstandY_produkte), New Drawing.Point(338, 16 + 4 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 5 * AbstandY_produkte), New Drawing.Point(92, 16 + 5 * AbstandY_produkte), New Drawing.Point(174, 16 + 5 * AbstandY_produkte), New Drawing.Point(256, 16 + 5 * AbstandY_produkte), New Drawing.Point(338, 16 + 5 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 6 * AbstandY_produkte), New Drawing.Point(92, 16 + 6 * AbstandY_produkte), New Drawing.Point(174, 16 + 6 * AbstandY_produkte), New Drawing.Point(256, 16 + 6 * AbstandY_produkte), New Drawing.Point(338, 16 + 6 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 7 * AbstandY_produkte), New Drawing.Point(92, 16 + 7 * AbstandY_produkte), New Drawing.Point(174, 16 + 7 * AbstandY_produkte), New Drawing.Point(256, 16 + 7 * AbstandY_produkte), New Drawing.Point(338, 16 + 7 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 8 * AbstandY_produkte), New Drawing.Point(92, 16 + 8 * AbstandY_produkte), New Drawing.Point(174, 16 + 8 * AbstandY_produkte), New Drawing.Point(256, 16 + 8 * AbstandY_produkte), New Drawing.Point(338, 16 + 8 * AbstandY_produkte), _
                                                     New Drawing.Point(10, 16 + 9 * AbstandY_produkte), New Drawing.Point(92, 16 + 9 * AbstandY_produkte), New Drawing.Point(174, 16 + 9 * AbstandY_produkte), New Drawing.Point(256, 16 + 9 * AbstandY_produkte), New Drawing.Point(338, 16 + 9 * AbstandY_produkte)}

                Dim produktIndex As Integer = 0
                Dim zuwahlIndex As Integer = 0
                Dim y_produktende As Integer = 0
                Dim y_zuwahen As Integer = 0
                ' Children are disposed from the last index down, because disposing a control
                ' removes it from its parent's collection and a forward loop would skip every
                ' other one.
                For idx As Integer = fraZuwahl.Controls.Count - 1 To 0 Step -1
                    fraZuwahl.Controls(idx).Dispose()
                Next
                For idx As Integer = fraProdukte.Controls.Count - 1 To 0 Step -1
                    fraProdukte.Controls(idx).Dispose()
                Next
                ' Clear afterwards leaves both frames empty before the new buttons are added.
                fraZuwahl.Controls.Clear()
                fraProdukte.Controls.Clear()

                Dim Produktzähler As Integer = 0

                ' Shafts 1 to 99 are tried, but only those present as string keys in
                ' HGKurzbezeichner get a button. Numbers below 15 or above 70 become Zuwahl
                ' buttons, 15 to 70 product buttons; e.g. 3 and 71 are Zuwahl, 20 is a product.
                For zähler = 1 To 99 Step 1
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(zähler)) Then
                        If zähler < 15 Or zähler > 70 Then
                            Dim ZuwahlCheckbox As New CheckBox
                            ZuwahlCheckbox.Appearance = Appearance.Button
                            ZuwahlCheckbox.ForeColor = Color.Red
                            ZuwahlCheckbox.TextAlign = Drawing.ContentAlignment.MiddleCenter
                            ' TabIndex holds the shaft number, and the text lookup reads the key
                            ' back from it.
                            ZuwahlCheckbox.TabIndex = zähler
                            ZuwahlCheckbox.Text = newKurzbezeichner.HGKurzbezeichner.Item(CStr(ZuwahlCheckbox.TabIndex)).ProduktkurzbezeichnerDE
                            ZuwahlCheckbox.Size = New Drawing.Size(82, 34)
                            ' Zuwahl buttons fill the grid in ascending shaft order; a 36th Zuwahl
                            ' would run past the 35 positions and throw into the Catch block.
                            ZuwahlCheckbox.Location = pZuwahlPos(zuwahlIndex)
                            ' Every generated button starts disabled; this method never enables
                            ' it.
                            ZuwahlCheckbox.Enabled = False
                            fraZuwahl.Controls.Add(ZuwahlCheckbox)
                            ' Zuwahl and product buttons share the one SchachtClick handler.
                            AddHandler ZuwahlCheckbox.Click, AddressOf SchachtClick
                            zuwahlIndex += 1
                            ' Positions only grow with the index, so the last Y seen is the lowest
                            ' row used.
                            y_zuwahen = ZuwahlCheckbox.Location.Y
                        Else
                            Dim ProduktCheckbox As New CheckBox
                            ProduktCheckbox.Appearance = Appearance.Button
                            ProduktCheckbox.ForeColor = Color.Red
                            ProduktCheckbox.TextAlign = Drawing.ContentAlignment.MiddleCenter
                            ProduktCheckbox.TabIndex = zähler
                            ' Product shafts get consecutive indices from 0 in ascending shaft
                            ' order; shafts 15, 17 and 20 map to 0, 1 and 2.
                            SelectProduktIndex.Add(zähler, Produktzähler)
                            Produktzähler += 1
                            ProduktCheckbox.Text = newKurzbezeichner.HGKurzbezeichner.Item(CStr(ProduktCheckbox.TabIndex)).ProduktkurzbezeichnerDE
                            ' The button height equals the row spacing, so buttons in neighbouring
                            ' rows touch.
                            ProduktCheckbox.Size = New System.Drawing.Size(82, AbstandY_produkte)

                            ' A 51st product shaft would run past the 50 positions and throw into
                            ' the Catch block.
                            ProduktCheckbox.Location = pProdukte(produktIndex)
                            ProduktCheckbox.Enabled = False
                            fraProdukte.Controls.Add(ProduktCheckbox)
                            AddHandler ProduktCheckbox.Click, AddressOf SchachtClick
                            produktIndex += 1
                            y_produktende = ProduktCheckbox.Location.Y
                        End If
                    End If
                Next

                ' Frame sizes follow the last row used: with 12 products and spacing 60, the last
                ' button sits in row 2 at y 136, so the product frame becomes 136 + 60 + 10 = 206
                ' high, and it is placed 15 px below the Zuwahl frame. With no Zuwahl buttons the
                ' Zuwahl frame is 50 high.
                fraZuwahl.Size = New Drawing.Size(fraZuwahl.Size.Width, y_zuwahen + 50)
                fraProdukte.Location = New Drawing.Point(fraProdukte.Location.X, fraZuwahl.Location.Y + fraZuwahl.Size.Height + 15)
                fraProdukte.Size = New Drawing.Size(fraProdukte.Size.Width, y_produktende + AbstandY_produkte + 10)
            End If

            ProjektStart = False

            'Sperrenwahl1...neu
            SperrzeitenAktiv = m_IData.DataObjekt("Sperrzeiten0")
            ' "0" disables the selection settings, per touch selection or as the whole
            ' pnlEinstellungen.
            If SperrzeitenAktiv.m_strValue = "0" Then 'kein Schalter im Projektblatt!
                If boolMitTouch Then
                    Dim touchctlls As Control
                    For Each touchctlls In Me.Anwahl_Touch1.pnlWahlen.Controls
                        If TypeOf touchctlls Is AnwahlTouch Then
                            Dim touchctll As AnwahlTouch
                            touchctll = CType(touchctlls, AnwahlTouch)
                            touchctll.Wahleinstellung1.Enabled = False
                        End If
                    Next
                Else
                    pnlEinstellungen.Enabled = False
                End If
            Else
                If boolMitTouch Then
                    Dim touchctlls As Control
                    For Each touchctlls In Me.Anwahl_Touch1.pnlWahlen.Controls
                        If TypeOf touchctlls Is AnwahlTouch Then
                            Dim touchctll As AnwahlTouch
                            touchctll = CType(touchctlls, AnwahlTouch)
                            touchctll.Wahleinstellung1.Enabled = True
                        End If
                    Next
                Else
                    ' Without touch, the panel is re-enabled only for HPE; other machine types
                    ' keep whatever state it had.
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        pnlEinstellungen.Enabled = True
                    End If
                End If
            End If

            'Hier Schachtzuordnung erledigen!
            Dim EndeSchleife As Byte

            ' The last lock index is 59 for HPE and SiCu, 63 for CVS, CVS_TS01 and CIS with
            ' Wahl_32, otherwise 60. Any other machine type leaves the Byte at 0, so only index 0
            ' is read.
            If MachTyp = MACHTYPE_DEF.MT_HPE Or MachTyp = MACHTYPE_DEF.MT_SiCu Then
                EndeSchleife = 59
            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CIS Then
                If WahlTyp = Wahl_Typen.Wahl_32 Then
                    EndeSchleife = 63
                Else
                    EndeSchleife = 60
                End If
            End If

            'Die Sperrdaten werden geladen...!
            For zähler = 0 To EndeSchleife Step 1
                ' With Wahl_32 indices 0 to 63 read SperrenWahl_1 to SperrenWahl_64; otherwise
                ' only indices below 60 are read, so index 60 for CIS or CVS is skipped.
                If WahlTyp = Wahl_Typen.Wahl_32 Then
                    'Achtung..64ste Sperre ist alle Zuwahlen
                    SperrenWahl(zähler) = m_IData.DataObjekt("SperrenWahl_" & zähler + 1)
                    WahlStatus(zähler) = SperrenWahl(zähler).m_strValue
                Else
                    'Achtung..64ste Sperre ist alle Zuwahlen
                    If zähler < 60 Then
                        SperrenWahl(zähler) = m_IData.DataObjekt("SperrenWahl_" & zähler + 1)
                        WahlStatus(zähler) = SperrenWahl(zähler).m_strValue
                    End If
                End If
            Next

            Dim Reihen As Byte
            ' 205 gives 206 selections (keys Wahl_1 to Wahl_206) for Wahl_32; otherwise 0 to 60
            ' read 61.
            If WahlTyp = Wahl_Typen.Wahl_32 Then
                Reihen = 205
            Else
                Reihen = 60
            End If

            'Produktzuordnung
            For zähler = 0 To Reihen Step 1 'Array Fehler geklärt button_AA70_8	System.NullReferenceException
                'Auf Mischer beschränkt!
                WahlZuSchacht(zähler) = m_IData.DataObjekt("Wahl_" & zähler + 1)
                ' Unlike the earlier lookups, these keys may be absent: on Nothing the string
                ' arrays keep their previous values for that index.
                If Not IsNothing(WahlZuSchacht(zähler)) Then
                    ' The same string goes into both Schachtzuordnung and VergleichSchacht.
                    Schachtzuordnung(zähler) = WahlZuSchacht(zähler).m_strValue
                    VergleichSchacht(zähler) = WahlZuSchacht(zähler).m_strValue
                End If

                Displaybezeichnung(zähler) = m_IData.DataObjekt("WahlBez_" & zähler + 1)
                If Not IsNothing(Displaybezeichnung(zähler)) Then
                    StrDisplaybezeichnung(zähler) = Displaybezeichnung(zähler).m_strValue
                End If

                Preis1(zähler) = m_IData.DataObjekt("WahlPreis1_" & zähler + 1)
                If Not IsNothing(Preis1(zähler)) Then
                    ' The stored price is converted with CSng and formatted with the current
                    ' decimal places; a value that is not a number throws into the Catch block.
                    StrPreis1(zähler) = Formatausgabe(CSng(Preis1(zähler).m_strValue), intNachkommastellen)
                End If

                ' Eva5_0 reads a second price per selection; every other state reads a cash price
                ' plus two price-list values instead.
                If EvaState = newEvaState.Eva5_0 Then
                    Preis2(zähler) = m_IData.DataObjekt("WahlPreis2_" & zähler + 1)
                    If Not IsNothing(Preis2(zähler)) Then
                        StrPreis2(zähler) = Formatausgabe(CSng(Preis2(zähler).m_strValue), intNachkommastellen)
                    End If
                Else 'Eva 5.1
                    'Preis cash
                    PreisCash(zähler) = m_IData.DataObjekt("WahlPreis_Cash_" & zähler + 1)
                    If Not IsNothing(PreisCash(zähler)) Then
                        StrPreisCash(zähler) = Formatausgabe(CSng(PreisCash(zähler).m_strValue), intNachkommastellen)
                    End If

                    'Preis Liste1
                    PreisListe1(zähler) = m_IData.DataObjekt("WahlPreis_PL1_" & zähler + 1)
                    If Not IsNothing(PreisListe1(zähler)) Then
                        StrPreisListe1(zähler) = Formatausgabe(CSng(PreisListe1(zähler).m_strValue), intNachkommastellen)
                    End If

                    'Preis Liste2
                    PreisListe2(zähler) = m_IData.DataObjekt("WahlPreis_PL2_" & zähler + 1)
                    If Not IsNothing(PreisListe2(zähler)) Then
                        StrPreisListe2(zähler) = Formatausgabe(CSng(PreisListe2(zähler).m_strValue), intNachkommastellen)
                    End If
                End If
            Next

            ' These follow-up calls come only after every array above has been filled for all
            ' indices.
            DefaultDisplayBezeichnungen()
            PreiseForWahl()
            EinstellungenWahlen()
            ' Existing tooltips are removed before ToolTipSchächte runs, so repeated calls start
            ' from an empty tooltip set.
            ToolTipInfo.RemoveAll()
            ToolTipSchächte()
        Catch ex As Exception
            ' Any failure is reported as an IO error with the text "KeinAutomat" plus the
            ' exception message and stack trace.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.IO_Error, "KeinAutomat", ex.Message, ex.StackTrace)
            ' The control disposes itself after the report, so after a failed read it is no longer
            ' usable.
            Me.Dispose()
        End Try
    End Sub

End Class
