' Loads the stored settings for the selection-to-shaft assignment screen from m_IData into this
' UserControl's fields, and sets up its controls. It does four things in order: it sets currency
' and decimal places on the price editors, rebuilds the shaft buttons when new short names
' arrived, reads the assignment and lock values for 56 selections, and reads up to 61 selection
' prices. It then hands over to DefaultDisplayBezeichnungen, PreiseForWahl and
' EinstellungenWahlen, which work on the arrays filled here. ToolTipSchächte relies on each
' button's TabIndex holding its HGKurzbezeichner key.
Option Strict Off
Option Explicit On

Imports BasisModul
Imports GarreZo
Imports FehlerMeldung

Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Any exception, such as a non-numeric value in CInt, CLng or CSng, jumps to the Catch. It is
    ''' reported there as uncritical, and every later step is skipped, so fields can be left half
    ''' updated.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        Try

            ' The decimal places and currency are stored in fields so they can be applied below to
            ' every Preisanzeige in pnlPreise and to both cup price editors.
            Nachkommastellen = m_IData("Nachkommastellen")
            Währung = m_IData("Waehrung")
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)

            SondereinstellungenB = m_IData("SondereinstellungenB")
            strSondereinstellungenb = SondereinstellungenB.m_strValue

            Dim boolSiga14 As Boolean = False
            ' Only bit value &H8 of SondereinstellungenB is tested. The nonzero result of And is
            ' read as True, so any value with that bit set shows the controls for selections 5 and
            ' 14.
            If (CLng(strSondereinstellungenb) And &H8&) Then
                boolSiga14 = True
            End If

            ' The visibility is changed only for these three machine types. For all other types,
            ' those controls keep whatever visibility they already had.
            If MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                txtWahl5.Visible = boolSiga14
                optAnwahl5.Visible = boolSiga14
                Preisanzeige5.Visible = boolSiga14
                Wahleinstellung5.Visible = boolSiga14
                txtWahl14.Visible = boolSiga14
                optAnwahl14.Visible = boolSiga14
                Preisanzeige14.Visible = boolSiga14
                Wahleinstellung14.Visible = boolSiga14
            End If

            ' The Increment comes from PreisincrementCis using the same decimal places, so the
            ' spin step matches the precision shown.
            For Each Ctrl As Control In pnlPreise.Controls
                If TypeOf Ctrl Is Preisanzeige Then
                    Dim Preisanzeig As Preisanzeige = CType(Ctrl, Preisanzeige)
                    Preisanzeig.Währung = strWährung
                    Preisanzeig.DecimalPlaces = intNachkommastellen
                    Preisanzeig.Increment = PreisincrementCis(intNachkommastellen)
                End If
            Next


            Becherpreis1.DecimalPlaces = intNachkommastellen
            Becherpreis1.Increment = PreisincrementCis(intNachkommastellen)
            Becherpreis1.Währung = strWährung
            Becherpreis2.DecimalPlaces = intNachkommastellen
            Becherpreis2.Increment = PreisincrementCis(intNachkommastellen)
            Becherpreis2.Währung = strWährung


            Variante = m_IData("Variante")
            Dim strVariante As String = Variante.m_strValue
            ' Kaltwasser follows bit &H4 of Zusatz only for these five machine types, and is
            ' forced False for all others. Zusatz is read only inside this branch.
            If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Or MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                Zusatz = m_IData("Zusatz")
                If (Convert.ToInt32(Zusatz.m_strValue) And &H4) Then
                    m_IData.Kaltwasser = True
                Else
                    m_IData.Kaltwasser = False
                End If
            Else
                m_IData.Kaltwasser = False
            End If


            ' The keys are 1-based: index 0 reads Produkttext_1 and index 108 reads
            ' Produkttext_109.
            For i As Integer = 0 To 108
                Produkttext(i) = m_IData("Produkttext_" & (i + 1))
                StrProdukttext(i) = Produkttext(i).m_strValue
            Next

            ' Buttons are rebuilt only on a frame start or when new short names are flagged (also
            ' after a receive, whose texts are shown at the end). The flag is cleared first, and
            ' the index map is emptied, so keys can be added again.
            Dim boolNeueDaten As Boolean = boolFrameNewStart Or b_newKurzbezeichner
            If boolNeueDaten Then
                b_newKurzbezeichner = False
                SelectProduktIndex.Clear()
                Call WahlReset()

                ' Main shaft buttons are sized and spaced by intDeltaY, so fewer shafts get taller
                ' rows. For example, 42 shafts give 40, and the tenth row then starts at 16 + 9*40
                ' = 376.
                Dim AnzahlMainSchächte As Byte = newKurzbezeichner.AnzahlMainSchächte
                Dim AnzahlZuwahlen As Byte = newKurzbezeichner.AnzahlZuwahlen
                Dim intDeltaY As Integer = 0
                If AnzahlMainSchächte > 45 And AnzahlMainSchächte <= 50 Then
                    intDeltaY = 34
                ElseIf AnzahlMainSchächte > 40 And AnzahlMainSchächte <= 45 Then
                    intDeltaY = 40
                ElseIf AnzahlMainSchächte > 35 And AnzahlMainSchächte <= 40 Then
                    intDeltaY = 42
                ElseIf AnzahlMainSchächte > 30 And AnzahlMainSchächte <= 35 Then
                    intDeltaY = 50
                ElseIf AnzahlMainSchächte <= 30 Then
                    intDeltaY = 55
                End If

                ' These are 35 fixed slots in 5 columns of 7 rows, 82 pixels apart across and 34
                ' down. That matches the 82x34 add-on buttons, so the buttons sit edge to edge.
                Dim PointZuwahl() As Point = {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                                            New Point(10, 50), New Point(92, 50), New Point(174, 50), New Point(256, 50), New Point(338, 50), _
                                            New Point(10, 84), New Point(92, 84), New Point(174, 84), New Point(256, 84), New Point(338, 84), _
                                            New Point(10, 118), New Point(92, 118), New Point(174, 118), New Point(256, 118), New Point(338, 118), _
                                            New Point(10, 152), New Point(92, 152), New Point(174, 152), New Point(256, 152), New Point(338, 152), _
                                            New Point(10, 186), New Point(92, 186), New Point(174, 186), New Point(256, 186), New Point(338, 186), _
                                            New Point(10, 220), New Point(92, 220), New Point(174, 220), New Point(256, 220), New Point(338, 220)}

                ' These are 50 product slots in 5 columns of 10 rows. The row step is intDeltaY,
                ' which is also each product button's height, so the rows touch.
                Dim Point() As Point = {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                                        New Point(10, 16 + intDeltaY), New Point(92, 16 + intDeltaY), New Point(174, 16 + intDeltaY), New Point(256, 16 + intDeltaY), New Point(338, 16 + intDeltaY), _
                                        New Point(10, 16 + 2 * intDeltaY), New Point(92, 16 + 2 * intDeltaY), New Point(174, 16 + 2 * intDeltaY), New Point(256, 16 + 2 * intDeltaY), New Point(338, 16 + 2 * intDeltaY), _
                                        New Point(10, 16 + 3 * intDeltaY), New Point(92, 16 + 3 * intDeltaY), New Point(174, 16 + 3 * intDeltaY), New Point(256, 16 + 3 * intDeltaY), New Point(338, 16 + 3 * intDeltaY), _
                                        New Point(10, 16 + 4 * intDeltaY), New Point(92, 16 + 4 * intDeltaY), New Point(174, 16 + 4 * intDeltaY), New Point(256, 16 + 4 * intDeltaY), New Point(338, 16 + 4 * intDeltaY), _
                                        New Point(10, 16 + 5 * intDeltaY), New Point(92, 16 + 5 * intDeltaY), New Point(174, 16 + 5 * intDeltaY), New Point(256, 16 + 5 * intDeltaY), New Point(338, 16 + 5 * intDeltaY), _
                                        New Point(10, 16 + 6 * intDeltaY), New Point(92, 16 + 6 * intDeltaY), New Point(174, 16 + 6 * intDeltaY), New Point(256, 16 + 6 * intDeltaY), New Point(338, 16 + 6 * intDeltaY), _
                                        New Point(10, 16 + 7 * intDeltaY), New Point(92, 16 + 7 * intDeltaY), New Point(174, 16 + 7 * intDeltaY), New Point(256, 16 + 7 * intDeltaY), New Point(338, 16 + 7 * intDeltaY), _
                                        New Point(10, 16 + 8 * intDeltaY), New Point(92, 16 + 8 * intDeltaY), New Point(174, 16 + 8 * intDeltaY), New Point(256, 16 + 8 * intDeltaY), New Point(338, 16 + 8 * intDeltaY), _
                                        New Point(10, 16 + 9 * intDeltaY), New Point(92, 16 + 9 * intDeltaY), New Point(174, 16 + 9 * intDeltaY), New Point(256, 16 + 9 * intDeltaY), New Point(338, 16 + 9 * intDeltaY)}

                Dim ZuwahlIndex As Integer = 0
                Dim ProduktPoint As Integer = 0
                Dim y As Integer
                Dim z As Integer

                ' Both frames are emptied before rebuilding. Without this, a second load would
                ' stack new buttons on the old ones and attach SchachtClick twice.
                fraZuwahl.Controls.Clear()
                fraProdukte.Controls.Clear()
                Dim SelectIndex = 0

                For i = 1 To 99
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(i)) Then
                        ' Keys 1 to 14 and 71 to 99 become add-on buttons in fraZuwahl. Keys 15 to
                        ' 70 become main product buttons in fraProdukte. Slots are filled in key
                        ' order, row by row.
                        If i < 15 Or i > 70 Then
                            Dim rbtn As New CheckBox
                            rbtn.Appearance = Appearance.Button
                            rbtn.ForeColor = Drawing.Color.Red
                            rbtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                            ' TabIndex stores the HGKurzbezeichner key number. ToolTipSchächte
                            ' later reads it back with CStr(TabIndex) to find the names.
                            rbtn.TabIndex = i
                            rbtn.Text = newKurzbezeichner.HGKurzbezeichner(CStr(rbtn.TabIndex)).ProduktkurzbezeichnerDE
                            rbtn.Size = New Size(82, 34)
                            rbtn.Location = PointZuwahl(ZuwahlIndex)
                            ' Buttons are created disabled. ToolTipSchächte enables the product
                            ' buttons that have text when Auswahlbetätigt is set.
                            rbtn.Enabled = False
                            fraZuwahl.Controls.Add(rbtn)
                            AddHandler rbtn.Click, AddressOf SchachtClick
                            ZuwahlIndex += 1
                            y = rbtn.Location.Y
                        Else
                            Dim rbtn As New CheckBox
                            rbtn.Appearance = Appearance.Button
                            rbtn.ForeColor = Drawing.Color.Red
                            rbtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                            rbtn.TabIndex = i
                            ' SelectProduktIndex maps a product key to its position among the
                            ' product buttons. For example, if keys 15, 17 and 20 exist, they map
                            ' to 0, 1 and 2.
                            SelectProduktIndex.Add(i, SelectIndex)
                            SelectIndex += 1
                            rbtn.Text = newKurzbezeichner.HGKurzbezeichner(CStr(rbtn.TabIndex)).ProduktkurzbezeichnerDE
                            rbtn.Size = New Size(82, intDeltaY)
                            rbtn.Location = Point(ProduktPoint)
                            rbtn.Enabled = False
                            fraProdukte.Controls.Add(rbtn)
                            AddHandler rbtn.Click, AddressOf SchachtClick
                            ProduktPoint += 1
                            z = rbtn.Location.Y
                        End If
                    End If
                Next

                ' y and z hold the Y of the last button placed, which is in the lowest row used.
                ' With 12 add-on buttons, y = 50, so fraZuwahl becomes 90 high. With none, y stays
                ' 0 and the height is 40.
                fraZuwahl.Size = New Size(fraZuwahl.Size.Width, y + 40)
                fraProdukte.Location = New Point(fraProdukte.Location.X, fraZuwahl.Location.Y + fraZuwahl.Size.Height + 10)
                ' fraProdukte is moved to 10 pixels below fraZuwahl, then grows to the bottom of
                ' its last row plus 10.
                fraProdukte.Size = New Size(fraProdukte.Size.Width, z + intDeltaY + 10)

            End If


            ' Each block k reads 14 consecutive numbers from m = 1, 16, 31 or 46. That covers
            ' Wahl_1 to Wahl_14, Wahl_16 to Wahl_29, Wahl_31 to Wahl_44 and Wahl_46 to Wahl_59,
            ' skipping 15, 30, 45 and 60.
            For k As Integer = 0 To 3

                Dim m As Integer
                If k = 0 Then
                    m = 1
                ElseIf k = 1 Then
                    m = 16
                ElseIf k = 2 Then
                    m = 31
                ElseIf k = 3 Then
                    m = 46
                End If

                For i = 0 To 13

                    WahlZuSchacht(k, i) = m_IData("Wahl_" & (m + i))
                    Dim kontrollString As String = WahlZuSchacht(k, i).m_strValue
                    ' Every occurrence of the two characters "89" is removed before storing, so
                    ' "1289" becomes "12". Schachtzuordnung and VergleichSchacht then start out
                    ' with the same cleaned text.
                    kontrollString = kontrollString.Replace("89", "")

                    Schachtzuordnung(k, i) = kontrollString
                    VergleichSchacht(k, i) = kontrollString

                    SperrenWahl(k, i) = m_IData("SperrenWahl_" & (m + i))
                    WahlStatus(k, i) = SperrenWahl(k, i).m_strValue

                Next
            Next



            ' The Einstellungen control is disabled only when Sperrzeiten0 is exactly "0". Any
            ' other text enables it.
            SperrzeitenAktiv = m_IData("Sperrzeiten0")
            If SperrzeitenAktiv.m_strValue = "0" Then
                Einstellungen.Enabled = False
            Else
                Einstellungen.Enabled = True
            End If
            ' Indexes 0 to 60 read keys 1 to 61. When a key is missing, the lookup gives Nothing
            ' and the matching string entry keeps its previous value.
            For i As Integer = 0 To 60 'Wahlpreise und Displayanzeigen nur bis 60 weil andere Produkte
                Displaybezeichnung(i) = m_IData("WahlBez_" & (i + 1))
                If Not IsNothing(Displaybezeichnung(i)) Then
                    StrDisplaybezeichnung(i) = Displaybezeichnung(i).m_strValue
                End If

                Preis1(i) = m_IData("WahlPreis1_" & (i + 1))
                If Not IsNothing(Preis1(i)) Then
                    ' CSng parses the stored text with the current culture's number format.
                    ' Formatausgabe then renders the value with intNachkommastellen decimals.
                    StrPreis1(i) = Formatausgabe(CSng(Preis1(i).m_strValue), intNachkommastellen)
                End If

                ' Under Eva5_0 a single second price is read per selection. Otherwise three prices
                ' are read instead: cash, list 1 and list 2. Only the arrays for the active mode
                ' are refreshed.
                If EvaState = newEvaState.Eva5_0 Then
                    Preis2(i) = m_IData("WahlPreis2_" & (i + 1))
                    If Not IsNothing(Preis2(i)) Then
                        StrPreis2(i) = Formatausgabe(CSng(Preis2(i).m_strValue), intNachkommastellen)
                    End If
                Else
                    PreisCash(i) = m_IData("WahlPreis_Cash_" & (i + 1))
                    If Not IsNothing(PreisCash(i)) Then
                        StrPreisCash(i) = Formatausgabe(CSng(PreisCash(i).m_strValue), intNachkommastellen)
                    End If

                    PreisListe1(i) = m_IData("WahlPreis_PL1_" & (i + 1))
                    If Not IsNothing(PreisListe1(i)) Then
                        StrPreisListe1(i) = Formatausgabe(CSng(PreisListe1(i).m_strValue), intNachkommastellen)
                    End If

                    PreisListe2(i) = m_IData("WahlPreis_PL2_" & (i + 1))
                    If Not IsNothing(PreisListe2(i)) Then
                        StrPreisListe2(i) = Formatausgabe(CSng(PreisListe2(i).m_strValue), intNachkommastellen)
                    End If
                End If
            Next

            ' These three calls run after all arrays above are filled, because they work on the
            ' values just read.
            Call DefaultDisplayBezeichnungen()
            Call PreiseForWahl()
            Call EinstellungenWahlen()
            ' Tooltips are refreshed only when the buttons were rebuilt, because the buttons they
            ' attach to exist only after that.
            If boolNeueDaten Then Call UmToolTips()

        Catch ex As Exception
            ' The error is reported as uncritical, and the control stays in whatever state it
            ' reached before the exception.
            Call Fehler.Meldung(Fehler.Art.Uncritical, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Goes over the buttons in both frames and looks up each button's entry by CStr(TabIndex) in
    ''' HGKurzbezeichner. A button whose key is no longer in that table makes the lookup throw, and
    ''' the exception is reported as Betriebsfehler.
    ''' </summary>
    Private Sub ToolTipSchächte()
        Try
            For Each Ctrl As Control In fraZuwahl.Controls
                If TypeOf Ctrl Is CheckBox Then
                    Dim Box As CheckBox
                    Box = CType(Ctrl, CheckBox)
                    ' Only the exact text "Deutsch" selects BezeichnungDE. Every other CountryCode
                    ' gets BezeichnungEN.
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(Box, newKurzbezeichner.HGKurzbezeichner(CStr(Box.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(Box, newKurzbezeichner.HGKurzbezeichner(CStr(Box.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next

            For Each Ctrl As Control In fraProdukte.Controls
                If TypeOf Ctrl Is CheckBox Then
                    Dim Box As CheckBox
                    Box = CType(Ctrl, CheckBox)
                    ' Product buttons are enabled here only when Auswahlbetätigt is set, and only
                    ' if their text is not empty. When the flag is not set, their Enabled state is
                    ' left unchanged.
                    If Auswahlbetätigt Then
                        If Box.Text <> Nothing Then
                            Box.Enabled = True
                        Else
                            Box.Enabled = False
                        End If

                    End If
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(Box, newKurzbezeichner.HGKurzbezeichner(CStr(Box.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(Box, newKurzbezeichner.HGKurzbezeichner(CStr(Box.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure while setting tooltips is reported as Betriebsfehler and not rethrown.
            ' Buttons after the failing one get no tooltip.
            Call Fehler.Meldung(Fehler.Art.Betriebsfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
