' Reads configuration values from m_IData into the control's shared arrays and builds a two-line
' display preview for one selection. ZuordnungWerteLesen is the loader. It sets price-field
' formatting, builds the shaft buttons once while ProjektStart is True, and fills the assignment
' strings, lock states, names and prices. It then calls DefaultDisplayBezeichnungen, which needs
' those strings and names already loaded. DisplayanzeigeAutomat later turns one selection's shaft
' string and prices into text lines. A shaft assignment is a string of two-digit shaft numbers,
' and each number is also a key, without leading zero, into newKurzbezeichner.HGKurzbezeichner.
Imports BasisModul
Imports FehlerMeldung

Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

    'Produktdaten

    'Daten aus dem fileTopf (keine individuellen Produkttexte/Beschriftungen

    Public Sub DisplayanzeigeAutomat()
        ' Builds the two lines of txtDisplay for the selected button. Line one holds the button
        ' number, Chr(&H80) and the prices padded with spaces; line two joins the short names of
        ' the selection's shafts with "+". Shaft numbers not found in HGKurzbezeichner are offered
        ' for removal instead of being shown. Any exception is reported through Fehler.Meldung.
        Try
            Dim zeilenname(1) As String
            Dim Wahlübernahme As Integer
            Dim intProdArray As String
            Dim strProdkb As String = ""

            Dim Prodname As String = ""


            Dim intHG As Integer
            Dim intSchach As Integer


            Dim newtemp As String
            Dim newtemp1 As String
            Dim newtemp2 As String

            Dim instring As String
            Dim intOffset As Integer

            ' Buttons 1 to 17 map to the zero-based index i_buttonChecked - 1; for any higher
            ' number Wahlübernahme stays at its default 0, so selection 1's assignment is read.
            If i_buttonChecked <= 17 Then
                Wahlübernahme = i_buttonChecked - 1
            End If

            intProdArray = Schachtzuordnung(Wahlübernahme)
            ' Each shaft takes two characters, so "030512" gives three passes with 3, 5 and 12.
            intSchach = Len(intProdArray) / 2

            For Param3 As Integer = 0 To intSchach - 1
                ' A "00" pair gives 0 and is skipped by the next test; a non-numeric pair throws
                ' and ends in the Catch.
                intHG = Convert.ToInt16(intProdArray.Substring(Param3 * 2, 2))

                If intHG > 0 Then
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(intHG)) Then
                        Prodname = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intHG)).ProduktkurzbezeichnerDE
                        ' The first name is taken as it is and each later one is prefixed with
                        ' "+", e.g. "A+B".
                        If strProdkb = String.Empty Then
                            strProdkb = Prodname
                        Else
                            strProdkb = strProdkb + "+" + Prodname
                        End If
                    Else
                        ' Answering Yes edits the assignment at Wahlnummer, not at Wahlübernahme,
                        ' and passes the loaded and edited strings to DataCompare; the loop keeps
                        ' walking the string captured in intProdArray, so later pairs are still
                        ' visited.
                        If MsgBox("Schachtnummer " & CStr(intHG) & " ist bei diesem Automaten nicht zulässig!" & vbCrLf & "Soll dieser Schacht entfernt werden?",
               MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            ' The shaft is removed in its two-digit form, so 5 is looked up as
                            ' "05".
                            instring = String.Format("{0:00}", intHG)
                            Schachtzuordnung(Wahlnummer) = EntferneSchacht(Schachtzuordnung(Wahlnummer), instring)
                            DataCompare(WahlZuSchacht(Wahlnummer), VergleichSchacht(Wahlnummer), Schachtzuordnung(Wahlnummer))
                        End If
                    End If
                End If
            Next

            ' The display is rewritten only when a first price exists for Wahlnummer; otherwise
            ' txtDisplay keeps its previous lines.
            If StrPreis1(Wahlnummer + intOffset) <> "" Then
                newtemp2 = ""
                newtemp1 = " "

                ' For eva5_0 the line shows price 1 and price 2, otherwise price 1 and price lists
                ' 1 and 2. The prices are already strings, so String.Format ignores the F and only
                ' right-aligns each to at least four characters.
                If EvaState = newEvaState.eva5_0 Then
                    newtemp = String.Format("{0:00}", i_buttonChecked) & ":" & Chr(&H80) & newtemp1 & String.Format("{0,4:F}", StrPreis1(Wahlnummer + intOffset)) & "/" & String.Format("{0,4:F}", StrPreis2(Wahlnummer + intOffset))
                Else
                    'TEXT: Dies ist für 1.00 unwichtig, diese Anpassung muss in Eva5.0 vorgenommen werden
                    newtemp = String.Format("{0:00}", i_buttonChecked) & ":" & Chr(&H80) & newtemp1 & String.Format("{0,4:F}", StrPreis1(Wahlnummer + intOffset)) & "/" & String.Format("{0,4:F}", StrPreisListe1(Wahlnummer + intOffset)) & "/" & String.Format("{0,4:F}", StrPreisListe2(Wahlnummer + intOffset))
                End If

                ' The single space after Chr(&H80) is widened to stretch the line: "05:" plus
                ' Chr(&H80), the space and "1.50/2.00" make 14 characters, giving 11 spaces and a
                ' 24-character line. Replace widens every space, including alignment padding, and
                ' a line already 25 or longer loses its spaces because newtemp2 stays empty.
                For i As Integer = 1 To 25 - newtemp.Length
                    newtemp2 = newtemp2 + " "
                Next
                newtemp = newtemp.Replace(newtemp1, newtemp2)
                zeilenname(0) = newtemp
                zeilenname(1) = strProdkb
                txtDisplay.Lines = zeilenname
            End If
        Catch exp As Exception
            Fehler.Meldung(Fehler.Art.Allgemein, "", exp.Message, exp.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Loads all values for this control from m_IData and fills the shaft strings, names and prices
    ''' that DisplayanzeigeAutomat reads. Any exception is reported as KeinAutomat and the control
    ''' is disposed.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        Try
            Nachkommastellen = m_IData.Item("Nachkommastellen")
            Währung = m_IData.Item("Waehrung")
            intNachkommastellen = Nachkommastellen.m_strValue
            strWährung = ConvertWährung(Währung.m_strValue)
            SondereinstellungenB = m_IData.Item("SondereinstellungenB")
            strSondereinstellungenb = SondereinstellungenB.m_strValue

            ' Decimal places and currency go to every Preisanzeige in gbxAnwahl and are reused
            ' below when the prices are formatted.
            Dim c As Control
            Dim preisControl As Preisanzeige
            For Each c In gbxAnwahl.Controls
                If TypeOf c Is Preisanzeige Then
                    preisControl = DirectCast(c, ModulLantario.Preisanzeige)
                    preisControl.DecimalPlaces = intNachkommastellen
                    preisControl.Increment = PreisincrementCis(intNachkommastellen)
                    preisControl.Währung = strWährung
                End If
            Next

            Variante = m_IData.Item("Variante")
            Dim strVariante As String = Variante.m_strValue
            Dim Param3 As Integer
            ' Reads Produkttext_1 to Produkttext_109 into indexes 0 to 108.
            For Param3 = 0 To 108
                Produkttext(Param3) = m_IData.Item("Produkttext_" & CStr(Param3 + 1))
            Next Param3

            boolStart = True
            ' The button grid is built only while ProjektStart is True; it is set to False
            ' afterwards, so later calls keep the existing buttons and only reload the values.
            If ProjektStart = True Then  'Projektstart
                '1.00 3*5 = 15Felder 0-14
                '5.01 5*7 = 35Felder 0-34
                '---5 Spalten---
                Dim Schutzanfang() As Point = New Point() {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                                                            New Point(10, 61), New Point(92, 61), New Point(174, 61), New Point(256, 61), New Point(338, 61), _
                                                           New Point(10, 106), New Point(92, 106), New Point(174, 106), New Point(256, 106), New Point(338, 106), _
                                                           New Point(10, 151), New Point(92, 151), New Point(174, 151), New Point(256, 151), New Point(338, 151), _
                                                           New Point(10, 196), New Point(92, 196), New Point(174, 196), New Point(256, 196), New Point(338, 196), _
                                                           New Point(10, 241), New Point(92, 241), New Point(174, 241), New Point(256, 241), New Point(338, 241), _
                                                           New Point(10, 286), New Point(92, 286), New Point(174, 286), New Point(256, 286), New Point(338, 286)}

                ' Both tables hold 35 positions, five columns 82 pixels apart (the button width)
                ' by seven rows; rows are 45 pixels apart for the small buttons and 75 for the
                ' product buttons. A 36th shaft in either group indexes past its table and ends in
                ' the Catch, which disposes the control.
                Dim SchutzanfangProdukte() As Point = New Point() {New Point(10, 16), New Point(92, 16), New Point(174, 16), New Point(256, 16), New Point(338, 16), _
                                                            New Point(10, 91), New Point(92, 91), New Point(174, 91), New Point(256, 91), New Point(338, 91), _
                                                           New Point(10, 166), New Point(92, 166), New Point(174, 166), New Point(256, 166), New Point(338, 166), _
                                                           New Point(10, 241), New Point(92, 241), New Point(174, 241), New Point(256, 241), New Point(338, 241), _
                                                           New Point(10, 316), New Point(92, 316), New Point(174, 316), New Point(256, 316), New Point(338, 316), _
                                                           New Point(10, 391), New Point(92, 391), New Point(174, 391), New Point(256, 391), New Point(338, 391), _
                                                           New Point(10, 466), New Point(92, 466), New Point(174, 466), New Point(256, 466), New Point(338, 466)}


                Dim Zaehler As Integer = 0
                Dim Produktzaehler As Integer = 0
                Dim i_Zeile As Integer
                Dim i_ZeileProd As Integer

                ' Clearing both frames first keeps a rebuild from adding buttons on top of old
                ' ones.
                fraZuwahl.Controls.Clear()
                fraProdukte.Controls.Clear()

                ' Shaft keys 1 to 99 are tried in order. Keys below 15 or above 70 become 82x45
                ' buttons in fraZuwahl, keys 15 to 70 become 82x75 buttons in fraProdukte, each
                ' group filling its own grid left to right, top to bottom.
                For Param3 = 1 To 99
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(Param3)) Then
                        If Param3 < 15 Or Param3 > 70 Then
                            Dim newcheckbox As New CheckBox
                            newcheckbox.Appearance = Appearance.Button
                            newcheckbox.ForeColor = Color.Red
                            newcheckbox.TextAlign = ContentAlignment.MiddleCenter
                            ' TabIndex holds the shaft number, and the text lookup below reads it
                            ' back as the key.
                            newcheckbox.TabIndex = Param3

                            newcheckbox.Text = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(newcheckbox.TabIndex)).ProduktkurzbezeichnerDE
                            newcheckbox.Size = New Size(82, 45)
                            newcheckbox.Location = Schutzanfang(Zaehler)
                            ' This block runs only when ProjektStart is True, so every button
                            ' created here starts disabled.
                            If ProjektStart = True Then
                                newcheckbox.Enabled = False
                            End If
                            fraZuwahl.Controls.Add(newcheckbox)
                            '----Eventhanlder
                            AddHandler newcheckbox.Click, AddressOf SchachtClick
                            Zaehler = Zaehler + 1
                            ' Buttons are placed in order, so the last one holds the greatest Y;
                            ' it sizes the frame afterwards.
                            i_Zeile = (newcheckbox.Location).Y
                        Else
                            Dim newcheckbox As New CheckBox
                            newcheckbox.Appearance = Appearance.Button
                            newcheckbox.ForeColor = Color.Red
                            newcheckbox.TextAlign = ContentAlignment.MiddleCenter
                            newcheckbox.TabIndex = Param3

                            newcheckbox.Text = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(newcheckbox.TabIndex)).ProduktkurzbezeichnerDE
                            newcheckbox.Size = New Size(82, 75)
                            newcheckbox.Location = SchutzanfangProdukte(Produktzaehler)
                            If ProjektStart = True Then
                                newcheckbox.Enabled = False
                            End If
                            fraProdukte.Controls.Add(newcheckbox)
                            '----Eventhanlder
                            AddHandler newcheckbox.Click, AddressOf SchachtClick
                            Produktzaehler = Produktzaehler + 1
                            i_ZeileProd = (newcheckbox.Location).Y
                        End If
                    End If
                Next

                ' Height is the last row's Y plus 50, e.g. twelve small buttons end in the third
                ' row at Y 106, giving 156; with no buttons it is 50. fraProdukte is then moved 20
                ' pixels below fraZuwahl and sized to its last row plus 75 plus 15.
                fraZuwahl.Size = New Size(fraZuwahl.Size.Width, i_Zeile + 50)
                fraProdukte.Location = New Point(fraProdukte.Location.X, fraZuwahl.Location.Y + fraZuwahl.Size.Height + 20)
                fraProdukte.Size = New Size(fraProdukte.Size.Width, i_ZeileProd + 75 + 15)

            End If
            ProjektStart = False


            ' Selections 1 to 16 are read into indexes 0 to 15. Schachtzuordnung and
            ' VergleichSchacht both start with the loaded assignment, so they differ only after an
            ' edit such as the removal in DisplayanzeigeAutomat.
            For Param3 = 0 To 15
                WahlZuSchacht(Param3) = m_IData.Item("Wahl_" & CStr(Param3 + 1))
                Schachtzuordnung(Param3) = WahlZuSchacht(Param3).m_strValue
                VergleichSchacht(Param3) = WahlZuSchacht(Param3).m_strValue
                SperrenWahl(Param3) = m_IData.Item("SperrenWahl_" & CStr(Param3 + 1))
                WahlStatus(Param3) = SperrenWahl(Param3).m_strValue
            Next Param3

            SperrzeitenAktiv = m_IData.Item("Sperrzeiten0")
            ' Only the exact value "0" disables Einstellungen; any other value enables it.
            If SperrzeitenAktiv.m_strValue = "0" Then
                Einstellungen.Enabled = False
            Else
                Einstellungen.Enabled = True
            End If

            ' Names and prices for 60 selections are read. A missing item is skipped, so the
            ' matching string keeps whatever it held before. CSng parses the stored value with the
            ' current culture before Formatausgabe applies intNachkommastellen.
            For Param3 = 0 To 60 - 1
                Displaybezeichnung(Param3) = m_IData.Item("WahlBez_" & CStr(Param3 + 1))
                If Not IsNothing(Displaybezeichnung(Param3)) Then
                    StrDisplaybezeichnung(Param3) = Displaybezeichnung(Param3).m_strValue
                End If
                Preis1(Param3) = m_IData.Item("WahlPreis1_" & CStr(Param3 + 1))
                'TEXT: Das Datenfeld WahlPreis_Cash kommt bei // in Txt EVA5.01 not vor
                If Not IsNothing(Preis1(Param3)) Then
                    StrPreis1(Param3) = Formatausgabe(CSng(Preis1(Param3).m_strValue), intNachkommastellen)
                End If
                ' eva5_0 data carries WahlPreis2; other data carries a cash price and two price
                ' lists, the latter being what DisplayanzeigeAutomat shows in that case.
                If EvaState = newEvaState.eva5_0 Then
                    Preis2(Param3) = m_IData.Item("WahlPreis2_" & CStr(Param3 + 1))
                    If Not IsNothing(Preis2(Param3)) Then
                        StrPreis2(Param3) = Formatausgabe(CSng(Preis2(Param3).m_strValue), intNachkommastellen)
                    End If
                Else
                    PreisCash(Param3) = m_IData.Item("WahlPreis_Cash_" & CStr(Param3 + 1))
                    If Not IsNothing(PreisCash(Param3)) Then
                        StrPreisCash(Param3) = Formatausgabe(CSng(PreisCash(Param3).m_strValue), intNachkommastellen)
                    End If
                    PreisListe1(Param3) = m_IData.Item("WahlPreis_PL1_" & CStr(Param3 + 1))
                    If Not IsNothing(PreisListe1(Param3)) Then
                        StrPreisListe1(Param3) = Formatausgabe(CSng(PreisListe1(Param3).m_strValue), intNachkommastellen)
                    End If
                    PreisListe2(Param3) = m_IData.Item("WahlPreis_PL2_" & CStr(Param3 + 1))
                    If Not IsNothing(PreisListe2(Param3)) Then
                        StrPreisListe2(Param3) = Formatausgabe(CSng(PreisListe2(Param3).m_strValue), intNachkommastellen)
                    End If
                End If

            Next Param3
            ' Defaults come after loading because DefaultDisplayBezeichnungen reads the
            ' StrDisplaybezeichnung and Schachtzuordnung values filled above.
            DefaultDisplayBezeichnungen()
            PreiseForWahl()

            EinstellungenWahlen()

            ToolTipInfo.RemoveAll()
            ToolTipSchächte()
        Catch exp As Exception
            ' Probleme beim configureForm 
            Fehler.Meldung(Fehler.Art.KeinAutomat, "KeinAutomat", exp.Message, exp.StackTrace)

            ' The control is disposed after a failed load, once the error has been shown.
            MyBase.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Fills in names for selections 1 to 15 that have none, using the name of the last shaft
    ''' assigned to each. The language follows CountryCode: "Deutsch" uses BezeichnungDE, anything
    ''' else BezeichnungEN. For FILE or RECEIVED data the user confirms each default; otherwise it
    ''' is set without asking.
    ''' </summary>
    Private Sub DefaultDisplayBezeichnungen()
        Try
            Dim HGBezeichnung As String = String.Empty
            Dim intVon As Integer
            If CountryCode = "Deutsch" Then
                intVon = 0
            Else
                intVon = 2
            End If
            ' Übernahme der Defaulttexte für die Produkte 
            Dim i As Integer
            Dim defaultTexteErsetzt As Boolean = False

            For i = 0 To 14
                ' In Visual Basic a string compared with = Nothing is also True when it is empty,
                ' so empty names get defaults too.
                If StrDisplaybezeichnung(i) = Nothing Then
                    Dim strSchacht As String = Schachtzuordnung(i)
                    ' Takes the last two characters, the last shaft assigned, e.g. "0312" gives
                    ' "12". A shorter assignment is taken whole, and an empty one gives no default.
                    Dim prodGruppe As String = Microsoft.VisualBasic.Strings.Right(strSchacht, 2)
                    Dim wahlNr As Integer = -1
                    defaultTexteErsetzt = False
                    HGBezeichnung = String.Empty
                    'Die RV_File_Variante von mir als Defaultreihenfolge Und grob getestet . Die Dateivariante
                    'versucht Displaybezeichnung aus dem Speicher und danach aus dem Produkte-Container zu holen
                    ' The key is the shaft number without a leading zero ("5", not "05").
                    If prodGruppe <> "00" Then
                        ' Val turns "05" into 5, so wahlNr is 4 and the lookup key is "5". An
                        ' empty string gives 0 and wahlNr -1, which skips the lookup.
                        wahlNr = Int(Val(prodGruppe)) - 1
                        If wahlNr >= 0 Then


                            ' A shaft missing from HGKurzbezeichner leaves HGBezeichnung empty,
                            ' and that empty text is still offered or set.
                            If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(wahlNr + 1)) Then
                                If CountryCode = "Deutsch" Then
                                    HGBezeichnung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(wahlNr + 1)).BezeichnungDE
                                Else
                                    HGBezeichnung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(wahlNr + 1)).BezeichnungEN
                                End If
                            End If


                            ' Answering No leaves the name unchanged, and defaultTexteErsetzt
                            ' stays False, so nothing is written back.
                            If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then
                                If CountryCode = "Deutsch" Then
                                    If MsgBox("Für Wahl " & CStr(i + 1) & " ist kein Produkttext enthalten! " & vbCr & "Soll hier der Defaulttext '" & HGBezeichnung & "' eingesetzt werden?", _
                                           MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        StrDisplaybezeichnung(i) = HGBezeichnung
                                        defaultTexteErsetzt = True
                                    End If
                                Else
                                    If MsgBox("For selection " & CStr(i + 1) & " is not product text available!" & vbCr & "Should be used here the Defaulttext '" & HGBezeichnung & "'?", _
                                           MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        StrDisplaybezeichnung(i) = HGBezeichnung
                                        defaultTexteErsetzt = True
                                    End If
                                End If
                            Else
                                StrDisplaybezeichnung(i) = HGBezeichnung
                                defaultTexteErsetzt = True
                            End If
                        Else
                            wahlNr = -1
                        End If

                    End If

                    ' Only an applied default is written back, into both m_strValue and
                    ' m_strChangedValue; the change flag is set only for FILE or RECEIVED data.
                    If defaultTexteErsetzt = True And Not IsNothing(Displaybezeichnung(i)) Then
                        If wahlNr = -1 Then
                            StrDisplaybezeichnung(i) = " "
                        End If
                        Displaybezeichnung(i).m_strValue = StrDisplaybezeichnung(i)
                        Displaybezeichnung(i).m_strChangedValue = StrDisplaybezeichnung(i)
                        If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then
                            Displaybezeichnung(i).m_bChangeValue = True
                        End If
                    End If
                End If
            Next i
        Catch exp As Exception
            Fehler.Meldung(Fehler.Art.Allgemein, "", exp.Message, exp.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Styles each Userwahl in gbxAnwahl with an aqua pen of width 10 and a caption chosen by its
    ''' TabIndex. The even indexes 0 to 14 get "S"; every other index, including 16 and above, gets
    ''' "XXL". Both use font size 12.
    ''' </summary>
    Private Sub configureForm()
        For Each c As Control In gbxAnwahl.Controls
            If TypeOf c Is ModulLantario.Userwahl Then
                Dim userwahl As ModulLantario.Userwahl = DirectCast(c, ModulLantario.Userwahl)
                userwahl.MyColor = System.Drawing.Color.Aqua
                userwahl.PenDicke = 10
                'TEXT: Die Berzeichnungen S und XXL müssen bei EVA5.1 angepasst werden
                If userwahl.TabIndex = 0 Or userwahl.TabIndex = 2 Or userwahl.TabIndex = 4 Or userwahl.TabIndex = 6 _
                 Or userwahl.TabIndex = 8 Or userwahl.TabIndex = 10 Or userwahl.TabIndex = 12 Or userwahl.TabIndex = 14 Then

                    userwahl.Caption = "S"
                    userwahl.fontSize = 12
                Else
                    userwahl.Caption = "XXL"
                    userwahl.fontSize = 12
                End If
            End If
        Next
    End Sub
End Class
