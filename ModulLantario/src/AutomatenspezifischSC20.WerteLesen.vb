Imports FehlerMeldung

Partial Public Class AutomatenspezifischSC20

    ''' <summary>
    ''' Fills the boxes from m_IData, as the PL100 and FS/SUE pages do, and the ten door opener
    ''' cards: "Kartennummer_n" holds the card number, "Kartencode_n" the PIN followed by the
    ''' status, "T" (technician) or "B" (caretaker). The card boxes are found by their TabIndex, the
    ''' card slot their handlers use.
    ''' </summary>
    Public Sub AutomatenspezifischWerteLesen()
        ' Any exception stops the filling at that point and is reported as an error; boxes already
        ' filled keep their new values and later ones keep their old ones.
        Try
            Application.DoEvents()
            ' The country list is rebuilt only for "Deutsch" or "Englisch". For any other
            ' CountryCode the combo keeps whatever items it had.
            With cboLändercode
                If CountryCode = "Deutsch" Then
                    .Items.Clear()
                    .Items.AddRange(DEcountryliste)
                ElseIf CountryCode = "Englisch" Then
                    .Items.Clear()
                    .Items.AddRange(ENcountryliste)
                End If
            End With
            With cboWährung
                .Items.Clear()
                .Items.AddRange(Währungen)
            End With

            Automatentyp = m_IData("Automatentyp")
            Version = m_IData("Version")
            Nachkommastellen = m_IData("Nachkommastellen")
            txtAutomatentyp.Text = Trim(Automatentyp.m_strValue)
            txtVersion.Text = Trim(Version.m_strValue)
            txtNachkommastellen.Text = Trim(Nachkommastellen.m_strValue)

            AutomatenNr = m_IData("AutomatenNr")
            Variante = m_IData("Variante")
            CodeA = m_IData("CODEA")
            CodeB = m_IData("CODEB")
            Ländercode = m_IData("Laendercode")
            Währung = m_IData("Waehrung")
            Telefonnummer = m_IData("Telefonnummer")
            TelefonnummerT1 = m_IData("TelefonnummerT1")
            ' In Visual Basic a string equals Nothing when it is Nothing or "". An empty T1
            ' becomes a single space, so an empty RZ copies it and the RZ box shows an empty text
            ' after Trim.
            If TelefonnummerT1.m_strValue = Nothing Then TelefonnummerT1.m_strValue = " "
            TelefonnummerRZ = m_IData("TelefonnummerRZ")
            If TelefonnummerRZ.m_strValue = Nothing Then TelefonnummerRZ.m_strValue = TelefonnummerT1.m_strValue

            txtAutomatenNr.Text = Trim(AutomatenNr.m_strValue)
            txtVariante.Text = Trim(Variante.m_strValue)
            txtCodeA.Text = Trim(CodeA.m_strValue)
            txtCodeB.Text = Trim(CodeB.m_strValue)
            txtTelefonnummer.Text = Trim(Telefonnummer.m_strValue)
            txtTelefonnummerRZ.Text = Trim(TelefonnummerRZ.m_strValue)
            ' Non-numeric text makes Convert.ToInt32 throw, so the currency box and all card boxes
            ' stay unfilled. A Nothing value gives 0.
            LändercodeVMC = Convert.ToInt32(Ländercode.m_strValue)
            Länderstring = LändercodeToString(LändercodeVMC)
            ' An empty lookup result leaves the combo text as it was.
            If Länderstring <> String.Empty Then cboLändercode.Text = Länderstring.Trim
            cboWährung.Text = Trim(Währung.m_strValue)

            ' The keys are numbered from 1 while the arrays start at 0. Because & binds more
            ' loosely than +, slot 0 reads "Kartennummer_1" and slot 9 reads "Kartennummer_10".
            For i As Integer = 0 To 9
                Kartennummer(i) = m_IData("Kartennummer_" & i + 1)
                Kartencode(i) = m_IData("Kartencode_" & i + 1)
            Next
            ' Each card row is a container inside the frame, so two levels are walked. A box whose
            ' TabIndex is outside 0 to 9 makes the array index throw.
            For Each Zelle As Control In fraÖffnerkarten.Controls
                For Each Feld As Control In Zelle.Controls
                    If Feld.Name.StartsWith("txtKartennummer") Then
                        Feld.Text = Trim(Kartennummer(Feld.TabIndex).m_strValue)
                    ElseIf Feld.Name.StartsWith("txtPin") Then
                        Dim Code As String = Trim(Kartencode(Feld.TabIndex).m_strValue)
                        ' The last character is the status and is cut off, so "1234T" shows
                        ' "1234". Math.Max keeps an empty code from giving a negative length;
                        ' Substring(0, 0) returns "".
                        Feld.Text = Code.Substring(0, Math.Max(Code.Length - 1, 0))
                    ElseIf Feld.Name.StartsWith("optTechniker") Then
                        ' Both buttons are set from the same last character. A code ending in
                        ' neither "T" nor "B" leaves both unchecked.
                        CType(Feld, RadioButton).Checked = Trim(Kartencode(Feld.TabIndex).m_strValue).EndsWith("T")
                    ElseIf Feld.Name.StartsWith("optBetreuer") Then
                        CType(Feld, RadioButton).Checked = Trim(Kartencode(Feld.TabIndex).m_strValue).EndsWith("B")
                    End If
                Next
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether pending edits are taken over, as the other pages do.
    ''' </summary>
    Public Sub DataSave()
        Try
            Application.DoEvents()
            ' The user is asked only when changes are pending. Yes applies them, and No discards
            ' them.
            If ÄnderungVorhanden(m_IData) Then
                If Datenänderung() = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ' ResetÄnderung runs after both answers, so no change stays marked as pending.
                ResetÄnderung(m_IData)
            End If
            'Damit keine alten Orginaldaten von Automaten übernommen werden dürfen!
            ProduktSelection = &HFF
        Catch ex As Exception
            ' Failures while saving are reported as a warning, not as an error as in reading.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
