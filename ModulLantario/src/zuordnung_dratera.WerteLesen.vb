' Reads the selection-to-shaft assignments, selection lock states, display names and prices from
' the data object of the parent Cis500 form into arrays shared across the partial class. It also
' builds one toggle button per known short-name key and renders a two-line text preview for the
' currently checked selection. Load prepares the buffers and fetches the data object. Each time
' the control becomes visible, it relabels the price options and calls ZuordnungWerteLesen, which
' refills every array. DisplayanzeigeAutomat only reads those arrays, so it needs a prior
' ZuordnungWerteLesen run. Leave writes the edits back through DataSave.
Imports BasisModul
Imports FehlerMeldung

Partial Public Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

#Region " Member-Variablen, Konstanten "

#End Region

#Region "Load"

    ''' <summary>
    ''' Runs once when the control is first shown and prepares the per-instance buffers before any
    ''' data is read.
    ''' </summary>
    Private Sub zuordnung_dratera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim i As Integer
            ' Seeds al_prices with 32 zero prices, indexes 0 to 31, so later code can set entries
            ' by index instead of appending.
            For i = 0 To 31
                al_prices.Add(0#)
            Next

            For i = 0 To s_selectionTexts.Length - 1

                s_selectionTexts(i) = ""

            Next

            ' Zero means no selection button is checked yet.
            i_buttonChecked = 0

            InputLog("Start zuordnung_dratera")

            ' The data object and the group box position are only set when the control sits on a
            ' Cis500 form. On any other parent, m_IData stays unset.
            If TypeOf Me.ParentForm Is Cis500 Then
                Dim MyAutomaten As Cis500 = CType(Me.ParentForm, Cis500)
                If Not MyAutomaten Is Nothing Then
                    m_IData = MyAutomaten.getDataObj
                    gbxAnwahl.Location = New System.Drawing.Point(460, -20)
                End If
            End If

        Catch ex As Exception
            ' A failure while initialising removes the whole control rather than leaving it half
            ' set up.
            Fehler.Meldung(Fehler.Art.KeinAutomat, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()

        End Try

    End Sub

#End Region

#Region "Visible"

    ''' <summary>
    ''' Fires on both show and hide, but only a show does any work. Every show rereads all values
    ''' from the data object, so edits made elsewhere on the form appear here.
    ''' </summary>
    Private Sub zuordnung_dratera_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try

            If Me.Visible Then

                If TypeOf Me.ParentForm Is Cis500 Then
                    Dim MyAutomaten As Cis500 = CType(Me.ParentForm, Cis500)
                    If Not MyAutomaten Is Nothing Then
                        m_IData = MyAutomaten.getDataObj

                        ' Eva6_1 uses a cash price plus two price lists. Other states use a
                        ' PriceA/PriceB pair. The captions are German only when CountryCode is
                        ' exactly "Deutsch", and English otherwise.
                        If EvaState = newEvaState.Eva6_1 Then

                            optPreisA.Text = IIf(CountryCode = "Deutsch", "Barpreis", "Cash price")
                            optPreisliste1.Visible = True
                            optPreisliste2.Visible = True
                            optPreisB.Visible = False

                        Else

                            optPreisA.Text = IIf(CountryCode = "Deutsch", "PreisA", "PriceA")
                            optPreisliste1.Visible = False
                            optPreisliste2.Visible = False
                            optPreisB.Visible = True

                        End If

                        ' Resets the price view to the first option on every show, before the
                        ' values are loaded.
                        optPreisA.Checked = True

                        ZuordnungWerteLesen()
                        UmToolTips()
                    End If
                End If


            End If

        Catch ex As Exception
            ' Unlike Load, a failure here is reported but the control is kept.
            Fehler.Meldung(Fehler.Art.KeinAutomat, "KeinAutomat", ex.Message, ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Leaving the control is the save point for the assignments edited here.
    ''' </summary>
    Private Sub zuordnung_dratera_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            InputLog("Ende zuordnung_dratera")
            DataSave()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.TestMeldung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub DisplayanzeigeAutomat()
        Try
            Dim i As Integer
            Dim Textzeilen(1) As String

            Dim s_preisZeile1 As String
            Dim s_preisZeile2 As String = ""
            Dim Ebene As Integer
            Dim AktuelleWahl1 As Integer
            Dim AktuelleWahl2 As String = ""
            Dim Display1 As String
            Dim PreisWahl As Integer

            Dim zahl As Integer

            ' Buttons up to 17 map straight to index i_buttonChecked - 1. Higher buttons belong to
            ' the block whose keys start at Wahl_31, so 31 is taken off as well. For example,
            ' button 33 gives index 2, and button 3 also gives index 2; ErmittleEbene then picks
            ' which of the two rows is used.
            If i_buttonChecked <= 17 Then
                'Berechnet die Wahlnummer, momentan für 2 Ebenen
                Ebene = i_buttonChecked - 1

            Else
                Ebene = i_buttonChecked - 1 - 30

            End If
            ' The assignment string is a run of two-digit shaft numbers. For example, "0312" is
            ' read as shafts 3 and 12.
            Display1 = Schachtzuordnung(ErmittleEbene, Ebene)
            ' Integer assignment of the Double result rounds, so an odd-length string does not
            ' give a whole extra pair.
            zahl = Len(Display1) / 2
            For i = 0 To CInt(zahl) - 1

                ' A pair of "00" is an empty slot and is skipped.
                AktuelleWahl1 = Convert.ToInt16(Display1.Substring(i * 2, 2))
                If AktuelleWahl1 > 0 Then

                    ' The lookup key is the number without a leading zero, so shaft 3 is looked up
                    ' as "3" and not "03".
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(AktuelleWahl1)) Then

                        AktuelleWahl2 = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(AktuelleWahl1)).ProduktkurzbezeichnerDE

                        If s_preisZeile2 = String.Empty Then
                            s_preisZeile2 = AktuelleWahl2
                        Else
                            s_preisZeile2 = s_preisZeile2 + "+" + AktuelleWahl2
                        End If

                    Else
                        ' Removal needs the user's confirmation. Declining leaves the unknown
                        ' shaft in the assignment and out of the preview.
                        If MsgBox("Schachtnummer " & CStr(AktuelleWahl1) & " ist bei diesem Automaten nicht zulässig!" & vbCrLf & "Soll dieser Schacht entfernt werden?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            ' The removal matches the padded two-digit form that is stored in the
                            ' assignment string.
                            Dim b_temp As String = String.Format("{0:00}", AktuelleWahl1)
                            ' The loop keeps walking the local copy Display1, so removing a shaft
                            ' here does not shift the pairs still to be read. DataCompare then
                            ' checks the edited string against the value loaded from the data
                            ' object.
                            Schachtzuordnung(ErmittleEbene, Ebene) = EntferneSchacht(Schachtzuordnung(ErmittleEbene, Ebene), b_temp)
                            DataCompare(WahlZuSchacht(ErmittleEbene, Ebene), VergleichSchacht(ErmittleEbene, Ebene), Schachtzuordnung(ErmittleEbene, Ebene))
                        End If
                    End If

                End If
            Next

            ' The price arrays are indexed by button number minus one with no block offset, so
            ' button 33 reads price index 32.
            PreisWahl = i_buttonChecked - 1
            ' Without a first price, the preview is left unchanged, including the shaft line.
            If StrPreis1(PreisWahl) <> "" Then

                Dim P_ZW1 As String = ""

                ' This first build only measures the unpadded line. Its length sets how many
                ' spaces are inserted after Chr(128) in the real line.
                s_preisZeile1 = String.Format("{0:00}", i_buttonChecked) & ":" & Chr(128) & String.Format("{0,4:F}", StrPreis1(PreisWahl)) & "/" & String.Format("{0,4:F}", StrPreis2(PreisWahl))
                For i = 1 To 20 - s_preisZeile1.Length
                    P_ZW1 = P_ZW1 & " "
                Next
                ' The spaces sit between the symbol and the prices, so the prices end at column
                ' 20. For example, a 14-character raw line gets 6 spaces. A raw line of 20 or more
                ' characters gets none.
                Textzeilen(0) = String.Format("{0:00}", i_buttonChecked) & ":" & Chr(128) & P_ZW1 & String.Format("{0,4:F}", StrPreis1(PreisWahl)) & "/" & String.Format("{0,4:F}", StrPreis2(PreisWahl))

                Textzeilen(1) = s_preisZeile2
                txtDisplay.Lines = Textzeilen
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.TestMeldung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the row of the two-dimensional assignment arrays: 0 when boolUm1 is False and 1 when
    ''' it is True.
    ''' </summary>
    Private Function ErmittleEbene() As Integer
        Try
            If boolUm1 = False Then
                Return (0)
            End If
            If boolUm1 = True Then
                Return (1)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.TestMeldung, "", ex.Message, ex.StackTrace)
        End Try
    End Function

#End Region

#Region "Automatenwerte einlesen"

    ''' <summary>
    ''' Pulls every value this control shows from m_IData into the shared arrays, builds the shaft
    ''' buttons once, and then refreshes the dependent views. Any failure is reported and disposes
    ''' the control, as in Load.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        Try
            ' Decimal places and currency are read first because the price controls and the
            ' formatting below depend on them.
            Nachkommastellen = m_IData("Nachkommastellen")
            Währung = m_IData("Waehrung")
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)

            SondereinstellungenB = m_IData("SondereinstellungenB")
            strSondereinstellungenb = SondereinstellungenB.m_strValue

            ' Every Label in pnlPreise is treated as a currency caption and overwritten with the
            ' currency text.
            For Each pnlControl As Control In pnlPreise.Controls
                If TypeOf pnlControl Is Label Then
                    Dim myLabel As Label = CType(pnlControl, Label)
                    myLabel.Text = strWährung
                End If
            Next

            ' Increment is derived from the decimal places, so the up/down steps match the shown
            ' precision.
            For Each pnlControl As Control In pnlPreise.Controls
                If TypeOf pnlControl Is Preisanzeige Then
                    Dim myPreis As Preisanzeige = CType(pnlControl, Preisanzeige)
                    myPreis.DecimalPlaces = intNachkommastellen
                    myPreis.Increment = PreisincrementCis(intNachkommastellen)
                    myPreis.Währung = strWährung
                End If
            Next
            Becherpreis.DecimalPlaces = intNachkommastellen
            Becherpreis.Increment = PreisincrementCis(intNachkommastellen)
            Variante = m_IData("Variante")

            Dim i As Integer
            Dim VarianteAutomat As String = Variante.m_strValue
            ' Reads 109 product texts, keys Produkttext_1 to Produkttext_109, into indexes 0 to
            ' 108.
            For i = 0 To 108
                Produkttext(i) = m_IData("Produkttext_" & CStr(i + 1))
            Next

            boolStart = True

            ' Two 5-column by 7-row grids with 82-pixel column spacing. The first uses 36-pixel
            ' rows for the 82x36 buttons, and the second uses 70-pixel rows for the 82x70 buttons.
            ' Each frame therefore has room for 35 buttons.
            Dim ShiftPositionen1(34), ShiftPositionen2(34) As Point
            ' Buttons are built only while ProjektStart is True. It is cleared right after, so
            ' later shows reuse the existing buttons.
            If ProjektStart = True Then

                ShiftPositionen1(0) = New Point(10, 16)
                ShiftPositionen1(1) = New Point(92, 16)
                ShiftPositionen1(2) = New Point(174, 16)
                ShiftPositionen1(3) = New Point(256, 16)
                ShiftPositionen1(4) = New Point(338, 16)

                ShiftPositionen1(5) = New Point(10, 52)
                ShiftPositionen1(6) = New Point(92, 52)
                ShiftPositionen1(7) = New Point(174, 52)
                ShiftPositionen1(8) = New Point(256, 52)
                ShiftPositionen1(9) = New Point(338, 52)

                ShiftPositionen1(10) = New Point(10, 88)
                ShiftPositionen1(11) = New Point(92, 88)
                ShiftPositionen1(12) = New Point(174, 88)
                ShiftPositionen1(13) = New Point(256, 88)
                ShiftPositionen1(14) = New Point(338, 88)

                ShiftPositionen1(15) = New Point(10, 124)
                ShiftPositionen1(16) = New Point(92, 124)
                ShiftPositionen1(17) = New Point(174, 124)
                ShiftPositionen1(18) = New Point(256, 124)
                ShiftPositionen1(19) = New Point(338, 124)

                ShiftPositionen1(20) = New Point(10, 160)
                ShiftPositionen1(21) = New Point(92, 160)
                ShiftPositionen1(22) = New Point(174, 160)
                ShiftPositionen1(23) = New Point(256, 160)
                ShiftPositionen1(24) = New Point(338, 160)

                ShiftPositionen1(25) = New Point(10, 196)
                ShiftPositionen1(26) = New Point(92, 196)
                ShiftPositionen1(27) = New Point(174, 196)
                ShiftPositionen1(28) = New Point(256, 196)
                ShiftPositionen1(29) = New Point(338, 196)

                ShiftPositionen1(30) = New Point(10, 232)
                ShiftPositionen1(31) = New Point(92, 232)
                ShiftPositionen1(32) = New Point(174, 232)
                ShiftPositionen1(33) = New Point(256, 232)
                ShiftPositionen1(34) = New Point(338, 232)

                '******************************
                ShiftPositionen2(0) = New Point(10, 16)
                ShiftPositionen2(1) = New Point(92, 16)
                ShiftPositionen2(2) = New Point(174, 16)
                ShiftPositionen2(3) = New Point(256, 16)
                ShiftPositionen2(4) = New Point(338, 16)

                ShiftPositionen2(5) = New Point(10, 86)
                ShiftPositionen2(6) = New Point(92, 86)
                ShiftPositionen2(7) = New Point(174, 86)
                ShiftPositionen2(8) = New Point(256, 86)
                ShiftPositionen2(9) = New Point(338, 86)

                ShiftPositionen2(10) = New Point(10, 156)
                ShiftPositionen2(11) = New Point(92, 156)
                ShiftPositionen2(12) = New Point(174, 156)
                ShiftPositionen2(13) = New Point(256, 156)
                ShiftPositionen2(14) = New Point(338, 156)

                ShiftPositionen2(15) = New Point(10, 226)
                ShiftPositionen2(16) = New Point(92, 226)
                ShiftPositionen2(17) = New Point(174, 226)
                ShiftPositionen2(18) = New Point(256, 226)
                ShiftPositionen2(19) = New Point(338, 226)

                ShiftPositionen2(20) = New Point(10, 296)
                ShiftPositionen2(21) = New Point(92, 296)
                ShiftPositionen2(22) = New Point(174, 296)
                ShiftPositionen2(23) = New Point(256, 296)
                ShiftPositionen2(24) = New Point(338, 296)

                ShiftPositionen2(25) = New Point(10, 366)
                ShiftPositionen2(26) = New Point(92, 366)
                ShiftPositionen2(27) = New Point(174, 366)
                ShiftPositionen2(28) = New Point(256, 366)
                ShiftPositionen2(29) = New Point(338, 366)

                ShiftPositionen2(30) = New Point(10, 436)
                ShiftPositionen2(31) = New Point(92, 436)
                ShiftPositionen2(32) = New Point(174, 436)
                ShiftPositionen2(33) = New Point(256, 436)
                ShiftPositionen2(34) = New Point(338, 436)

                Dim zz As Integer = 0
                Dim zz2 As Integer = 0
                Dim heigth As Integer
                Dim heigth2 As Integer

                'Kaffeebuttons
                fraZuwahl.Controls.Clear()
                fraProdukte.Controls.Clear()

                ' Creates a button only for shaft numbers 1 to 99 that have an entry in
                ' HGKurzbezeichner. The frames are cleared first so buttons are not duplicated.
                For i = 1 To 99
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(i)) Then

                        ' Shafts below 15 or above 70 go as small buttons into fraZuwahl. Shafts
                        ' 15 to 70 go as tall buttons into fraProdukte. Each frame fills its own
                        ' grid slots in ascending shaft order.
                        If i < 15 Or i > 70 Then
                            Dim ctSchacht As New CheckBox
                            ctSchacht.Appearance = Appearance.Button
                            ctSchacht.ForeColor = Color.Red
                            ctSchacht.TextAlign = ContentAlignment.MiddleCenter
                            ' TabIndex carries the shaft number, and the text lookup below reuses
                            ' it as the key.
                            ctSchacht.TabIndex = i
                            ctSchacht.Text = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(ctSchacht.TabIndex)).ProduktkurzbezeichnerDE
                            ctSchacht.Size = New System.Drawing.Size(82, 36)
                            ctSchacht.Location = ShiftPositionen1(zz)
                            ' This block only runs while ProjektStart is True, so every button
                            ' here is created disabled.
                            If ProjektStart = True Then ctSchacht.Enabled = False
                            fraZuwahl.Controls.Add(ctSchacht)
                            ' All buttons share SchachtClick, which can tell them apart by
                            ' TabIndex.
                            AddHandler ctSchacht.Click, AddressOf SchachtClick

                            zz = zz + 1
                            heigth = ctSchacht.Location.Y
                        Else

                            Dim ctSchacht As New CheckBox
                            ctSchacht.Appearance = Appearance.Button
                            ctSchacht.ForeColor = Color.Red
                            ctSchacht.TextAlign = ContentAlignment.MiddleCenter
                            ctSchacht.TabIndex = i
                            ctSchacht.Text = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(ctSchacht.TabIndex)).ProduktkurzbezeichnerDE
                            ctSchacht.Size = New System.Drawing.Size(82, 70)
                            ctSchacht.Location = ShiftPositionen2(zz2)
                            If ProjektStart = True Then ctSchacht.Enabled = False
                            fraProdukte.Controls.Add(ctSchacht)
                            AddHandler ctSchacht.Click, AddressOf SchachtClick

                            zz2 = zz2 + 1
                            heigth2 = ctSchacht.Location.Y

                        End If
                    End If
                Next i

                ' Sizes each frame from the Y of the last button it received. For example, 12
                ' small buttons end at slot 11, which is (92, 88), so fraZuwahl becomes 138 high.
                ' With no buttons, the height stays 0 and the frame becomes 50 high.
                fraZuwahl.Size = New Drawing.Size(fraZuwahl.Size.Width, heigth + 50)
                ' fraProdukte is placed 20 pixels below the resized fraZuwahl, so the two frames
                ' never overlap.
                fraProdukte.Location = New Point(fraProdukte.Location.X, fraZuwahl.Location.Y + fraZuwahl.Size.Height + 20)
                fraProdukte.Size = New Drawing.Size(fraProdukte.Size.Width, heigth2 + 70 + 15)

            End If

            ProjektStart = False

            Dim z, w As Integer
            ' Row 0 reads keys Wahl_1 to Wahl_16 and row 1 reads Wahl_31 to Wahl_46, using w = 30
            ' for row 1. SperrenWahl keys follow the same pattern.
            For z = 0 To 1
                w = z * 30
                For i = 0 To 15
                    ' The data object entry is kept alongside its string value.
                    WahlZuSchacht(z, i) = m_IData("Wahl_" & CStr(w + i + 1))
                    Schachtzuordnung(z, i) = WahlZuSchacht(z, i).m_strValue
                    ' VergleichSchacht keeps the value as loaded. DataCompare checks the edited
                    ' Schachtzuordnung against it.
                    VergleichSchacht(z, i) = WahlZuSchacht(z, i).m_strValue

                    SperrenWahl(z, i) = m_IData("SperrenWahl_" & CStr(w + i + 1))
                    WahlStatus(z, i) = SperrenWahl(z, i).m_strValue
                Next i
            Next z
            SperrzeitenAktiv = m_IData("Sperrzeiten0")
            ' A value of "0" for Sperrzeiten0 disables the settings control. Any other value
            ' enables it.
            If SperrzeitenAktiv.m_strValue = "0" Then
                Einstellungen.Enabled = False
            Else
                Einstellungen.Enabled = True
            End If

            'Displaybezeichnungen auslesen
            For i = 0 To 59
                ' Reads 60 display names and prices, keys _1 to _60. A missing entry leaves the
                ' earlier string in place instead of clearing it.
                Displaybezeichnung(i) = m_IData("WahlBez_" & CStr(i + 1))
                If Not IsNothing(Displaybezeichnung(i)) Then
                    StrDisplaybezeichnung(i) = Displaybezeichnung(i).m_strValue
                End If

                Preis1(i) = m_IData("WahlPreis1_" & CStr(i + 1))
                If Not IsNothing(Preis1(i)) Then
                    ' Each price is converted with CSng and then formatted with the current
                    ' decimal places, so a non-numeric value ends in the Catch.
                    StrPreis1(i) = Formatausgabe(CSng(Preis1(i).m_strValue), intNachkommastellen)
                End If

                ' Only Eva5_0 reads a second price. All other states read a cash price and two
                ' price-list prices, which match the option buttons set in VisibleChanged.
                If EvaState = newEvaState.Eva5_0 Then
                    Preis2(i) = m_IData("WahlPreis2_" & CStr(i + 1))
                    If Not IsNothing(Preis2(i)) Then
                        StrPreis2(i) = Formatausgabe(CSng(Preis2(i).m_strValue), intNachkommastellen)
                    End If
                Else
                    PreisCash(i) = m_IData("WahlPreis_Cash_" & CStr(i + 1))
                    If Not IsNothing(PreisCash(i)) Then
                        StrPreisCash(i) = Formatausgabe(CSng(PreisCash(i).m_strValue), intNachkommastellen)
                    End If

                    PreisListe1(i) = m_IData("WahlPreis_PL1_" & CStr(i + 1))
                    If Not IsNothing(PreisListe1(i)) Then
                        StrPreisListe1(i) = Formatausgabe(CSng(PreisListe1(i).m_strValue), intNachkommastellen)
                    End If

                    PreisListe2(i) = m_IData("WahlPreis_PL2_" & CStr(i + 1))
                    If Not IsNothing(PreisListe2(i)) Then
                        StrPreisListe2(i) = Formatausgabe(CSng(PreisListe2(i).m_strValue), intNachkommastellen)

                    End If

                End If

            Next i
            ' These run after all arrays are filled because they work from the values loaded
            ' above.
            PreiseForWahl()
            EinstellungenWahlen()

            ' Old tooltips are removed first so the shaft tooltips are not added twice on each
            ' show.
            ToolTipInfo.RemoveAll()
            ToolTipSchächte()

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.KeinAutomat, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()

        End Try

    End Sub

#End Region

End Class
