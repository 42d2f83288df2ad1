Imports BasisModul

''' <summary>
''' State that the screens of this assembly share (machine type, language, EVA version, the data
''' source and modes), the change protocol of the DataSave routines, price and value formats,
''' and the settings file Sielector.ini beside the program.
''' </summary>
Public Module mod_Declare

#Region "Typen"
    Public Enum newEvaState
        Eva5_0
        Eva6_1
    End Enum

    ''' <summary>Kind of selection panel; Wahl_14 is the plain panel with 14 selections.</summary>
    Public Enum Wahl_Typen
        Wahl_14
        Wahl_21
        Wahl_32
        Touch
        Touch_3x3
        Touch_4x4
    End Enum

    Public Enum Piacere_Typen
        Pia_Siamonie
        Pia_SiamonieSmart
        Pia_BaristaUno
    End Enum

    ''' <summary>Where the shown data set came from.</summary>
    Public Enum Data_Type
        NONE
        FILE
        RECEIVED
        NEWDATA
    End Enum

    Public Enum Produkt_Selection As Byte
        Invalid = 255
    End Enum

    ''' <summary>Language column of the display names.</summary>
    Public Enum Displaybeznr
        DE_HG
        EN_HG
    End Enum
#End Region

#Region "Gemeinsame Werte"
    ''' <summary>"Deutsch" or "Englisch" (the culture name otherwise).</summary>
    Public CountryCode As String
    Public MachTyp As MACHTYPE_DEF
    Public EvaState As newEvaState
    Public WahlTyp As Wahl_Typen
    Public PiaTyp As Piacere_Typen
    Public DataTyp As Data_Type
    ''' <summary>Path of the opened data file, Filebezeichnung its file name.</summary>
    Public DataFile As String
    Public Filebezeichnung As String
    ''' <summary>Product short names of the machine, loaded by setKurzbezeichner.</summary>
    Public newKurzbezeichner As LanveTec.HGPZKurzbezeichner
    Public b_newKurzbezeichner As Boolean
    Public b_ZusatzChanged As Boolean
    Public ProduktSelection As Byte = Produkt_Selection.Invalid
    Public ProjektStart As Boolean
    Public ModusExpert As Boolean
    Public strPasswort As String
    Public ExcelpfadKonfiguration As String
    Public ResetMotoreinstellungen As Boolean
    Public MitFlowmeter As Boolean
    ''' <summary>Set by the Datum dialog.</summary>
    Public EingestelltesDatum As Date
    Public EingestellteUhrzeit As Date
    ''' <summary>Short name shown for each product number.</summary>
    Public Produktanzeige() As String

    ''' <summary>Countries as "name (telephone code)", parallel in both languages.</summary>
    Public DEcountryliste() As String = {"Deutschland (49)", "Österreich (43)", "Schweiz (41)", "Niederlande (31)", "Belgien (32)", "Luxemburg (352)", "Frankreich (33)", "Italien (39)", "Spanien (34)", "Großbritannien (44)", "Dänemark (45)", "Schweden (46)", "Norwegen (47)", "Polen (48)", "Tschechien (420)"}
    Public ENcountryliste() As String = {"Germany (49)", "Austria (43)", "Switzerland (41)", "Netherlands (31)", "Belgium (32)", "Luxembourg (352)", "France (33)", "Italy (39)", "Spain (34)", "Great Britain (44)", "Denmark (45)", "Sweden (46)", "Norway (47)", "Poland (48)", "Czech Republic (420)"}
    Public Währungen() As String = {"EUR", "CHF", "GBP", "USD", "DKK", "SEK", "NOK", "PLN", "CZK"}
    Public DEwochentage() As String = {"Montag", "Dienstag", "Mittwoch", "Donnerstag", "Freitag", "Samstag", "Sonntag"}
    Public ENwochentage() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}
#End Region

#Region "Programmumgebung"
    ''' <summary>The program's folder, without a closing separator.</summary>
    Public Function GetPath() As String
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
    End Function

    ''' <summary>The program's folder with a closing separator.</summary>
    Public ReadOnly Property Base() As String
        Get
            Return GetPath() & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    Public Sub InputLog(ByVal Text As String)
        Trace.WriteLine(String.Format("{0:G} {1}", Now, Text))
    End Sub

    Public Function MyMsg(ByVal Text As String, ByVal Style As MsgBoxStyle, Optional ByVal Titel As String = "") As MsgBoxResult
        Return MsgBox(Text, Style, Titel)
    End Function

    Public Function MyResourcetext(ByVal Schlüssel As String) As String
        Return Texte.ResourceManager.GetString(Schlüssel, Texte.Culture)
    End Function

    Public Function BooleanToString(ByVal Wert As Boolean) As String
        Return MyResourcetext(If(Wert, "ModJa", "ModNein"))
    End Function

    ''' <summary>Removes every whole two-digit shaft entry equal to Schacht from a shaft assignment string.</summary>
    Public Function EntferneSchacht(ByVal Zuordnung As String, ByVal Schacht As String) As String
        Dim Ergebnis As String = ""
        For p As Integer = 0 To Len(Zuordnung) \ 2 - 1
            If Zuordnung.Substring(p * 2, 2) <> Schacht Then Ergebnis += Zuordnung.Substring(p * 2, 2)
        Next
        Return Ergebnis + Zuordnung.Substring((Len(Zuordnung) \ 2) * 2)
    End Function
#End Region

#Region "Sielector.ini"
    Private IniWerte As Dictionary(Of String, Dictionary(Of String, String))

    ''' <summary>Reads Sielector.ini from the program's folder; a missing file gives no values.</summary>
    Public Sub ReadIniFile()
        IniWerte = IniLesen(IO.Path.Combine(GetPath(), "Sielector.ini"))
    End Sub

    ''' <summary>The value of Schlüssel in [Abschnitt] of Sielector.ini, Nothing if it is missing.</summary>
    Public Function ReadIniFile(ByVal Abschnitt As String, ByVal Schlüssel As String) As String
        If IniWerte Is Nothing Then ReadIniFile()
        Return IniWert(IniWerte, Abschnitt, Schlüssel)
    End Function

    ''' <summary>
    ''' Managed form of the Windows call: copies the value (or lpDefault) into lpReturnedString,
    ''' cut to nSize - 1 characters, and returns its length.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Wert As String = IniWert(IniLesen(lpFileName), lpAppName, lpKeyName)
        If Wert Is Nothing Then Wert = If(lpDefault, "")
        If Wert.Length > nSize - 1 Then Wert = Wert.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(Wert)
        Return Wert.Length
    End Function

    Private Function IniLesen(ByVal Datei As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim Werte As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim Abschnitt As Dictionary(Of String, String) = Nothing
        If Datei Is Nothing OrElse Not IO.File.Exists(Datei) Then Return Werte
        For Each Zeile As String In IO.File.ReadAllLines(Datei, System.Text.Encoding.Default)
            Zeile = Zeile.Trim()
            If Zeile.StartsWith("[") And Zeile.EndsWith("]") Then
                Dim Name As String = Zeile.Substring(1, Zeile.Length - 2).Trim()
                If Not Werte.TryGetValue(Name, Abschnitt) Then
                    Abschnitt = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    Werte.Add(Name, Abschnitt)
                End If
            ElseIf Abschnitt IsNot Nothing And Zeile.Contains("=") And Not Zeile.StartsWith(";") Then
                Dim i As Integer = Zeile.IndexOf("="c)
                Abschnitt(Zeile.Substring(0, i).Trim()) = Zeile.Substring(i + 1).Trim()
            End If
        Next
        Return Werte
    End Function

    Private Function IniWert(ByVal Werte As Dictionary(Of String, Dictionary(Of String, String)), ByVal Abschnitt As String, ByVal Schlüssel As String) As String
        Dim Teil As Dictionary(Of String, String) = Nothing
        Dim Wert As String = Nothing
        If Abschnitt IsNot Nothing AndAlso Werte.TryGetValue(Abschnitt, Teil) AndAlso Schlüssel IsNot Nothing Then
            Teil.TryGetValue(Schlüssel, Wert)
        End If
        Return Wert
    End Function
#End Region

#Region "Automatentyp"
    ''' <summary>
    ''' Sets MachTyp, WahlTyp and PiaTyp for a data set: its "Automatentyp" is looked up among the
    ''' Identifier1/Identifier2 of the sections [Machine1..50] of Sielector.ini, whose "Name" names
    ''' the type; without such a section "Automatentyp" itself is the name. HPE variants starting
    ''' with "BARISTA" are Barista Uno machines.
    ''' </summary>
    Public Sub CisTyp(ByVal IData As CIData)
        Dim Name As String = Nothing
        Dim Automatentyp As DataObj = IData("Automatentyp")
        If Automatentyp IsNot Nothing AndAlso Automatentyp.m_strValue <> "" Then
            Name = Automatentyp.m_strValue
            For i As Integer = 1 To 50
                Dim Id1 As String = ReadIniFile("Machine" & i, "Identifier1")
                If Id1 Is Nothing Then Exit For
                If String.Compare(Automatentyp.m_strValue, Id1, True) = 0 Or
                    String.Compare(Automatentyp.m_strValue, ReadIniFile("Machine" & i, "Identifier2"), True) = 0 Then
                    Name = ReadIniFile("Machine" & i, "Name")
                    Exit For
                End If
            Next
        End If
        CisTyp(Name)
        Dim Variante As DataObj = IData("Variante")
        If MachTyp = MACHTYPE_DEF.MT_HPE And Variante IsNot Nothing AndAlso Variante.m_strValue <> "" AndAlso Variante.m_strValue.StartsWith("BARISTA") Then
            PiaTyp = Piacere_Typen.Pia_BaristaUno
        End If
    End Sub

    ''' <summary>
    ''' Sets MachTyp from a machine name such as "CIS", "CVS-TS01", "CVT KP" or "SiCu" (the member
    ''' name without "MT_"; unknown names give MT_NONE). "CPM" is a CIS with 32 selections and
    ''' "ESE" an HPE Siamonie Smart, as LanveTec names them. WahlTyp and PiaTyp start over.
    ''' </summary>
    Public Sub CisTyp(ByVal Maschinenname As String)
        Dim Name As String = If(Maschinenname, "").Trim().Replace("-", "_").Replace(" ", "_").ToUpperInvariant()
        WahlTyp = Wahl_Typen.Wahl_14
        PiaTyp = Piacere_Typen.Pia_Siamonie
        Select Case Name
            Case "CPM", "CIS_32"
                MachTyp = MACHTYPE_DEF.MT_CIS
                WahlTyp = Wahl_Typen.Wahl_32
            Case "ESE"
                MachTyp = MACHTYPE_DEF.MT_HPE
                PiaTyp = Piacere_Typen.Pia_SiamonieSmart
            Case Else
                If Not [Enum].TryParse("MT_" & Name, True, MachTyp) OrElse MachTyp >= MACHTYPE_DEF.MT_Classe Then
                    MachTyp = MACHTYPE_DEF.MT_NONE
                End If
        End Select
    End Sub

    ''' <summary>The conversion of the product amounts needs the machine's product short names.</summary>
    Public Function getSecurity() As Boolean
        Return newKurzbezeichner IsNot Nothing AndAlso newKurzbezeichner.HGKurzbezeichner.Count > 0
    End Function
#End Region

#Region "Änderungsprotokoll"
    ''' <summary>
    ''' Notes an edit: a value other than the stored one is kept in m_strChangedValue and marked
    ''' with m_bChangeValue until SetÄnderungen takes it over or ResetÄnderung drops it.
    ''' </summary>
    Public Sub DataCompare(ByVal Daten As DataObj, ByVal NeuerWert As String)
        DataCompare(Daten, Daten.m_strValue, NeuerWert)
    End Sub

    ''' <summary>As above, compared with Vergleichswert (the value read when the screen loaded).</summary>
    Public Sub DataCompare(ByVal Daten As DataObj, ByVal Vergleichswert As String, ByVal NeuerWert As String)
        If NeuerWert <> Vergleichswert Then
            Daten.m_strChangedValue = NeuerWert
            Daten.m_bChangeValue = True
        Else
            Daten.m_strChangedValue = Nothing
            Daten.m_bChangeValue = False
        End If
    End Sub

    Public Function ÄnderungVorhanden(ByVal IData As CIData) As Boolean
        Return IData.isChanged()
    End Function

    ''' <summary>Asks whether the edits are taken over.</summary>
    Public Function Datenänderung() As MsgBoxResult
        If CountryCode = "Englisch" Then
            Return MyMsg("Data have been changed. Save the changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        End If
        Return MyMsg("Daten wurden geändert. Sollen die Änderungen übernommen werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    End Function

    Public Sub SetÄnderungen(ByVal IData As CIData)
        IData.SetChanges()
    End Sub

    Public Sub ResetÄnderung(ByVal IData As CIData)
        IData.resetChanges()
    End Sub
#End Region

#Region "Formate"
    ''' <summary>Stored value in the smallest unit to the shown amount: 150 with 2 places gives 1.5.</summary>
    Public Function Formatausgabe(ByVal Wert As Decimal, ByVal Nachkommastellen As Integer) As Decimal
        Return Wert / CDec(10 ^ Nachkommastellen)
    End Function

    ''' <summary>Shown amount to the stored value: 1.5 with 2 places gives "150".</summary>
    Public Function DeFormatausgabe(ByVal Wert As Single, ByVal Nachkommastellen As Integer) As String
        Return CStr(CLng(Math.Round(CDec(Wert) * CDec(10 ^ Nachkommastellen))))
    End Function

    ''' <summary>Stored amount with its currency: "150", 2 places, "€" gives "1,50 €".</summary>
    Public Function FormatausgabeWährung(ByVal Wert As Decimal, ByVal Nachkommastellen As Integer, ByVal Währung As String) As String
        Return String.Format("{0} {1}", Formatausgabe(Wert, Nachkommastellen).ToString("N" & Nachkommastellen), Währung)
    End Function

    Public Function FormatausgabeWährungAnzahl(ByVal Wert As Long, ByVal Nachkommastellen As Integer, ByVal Währung As String) As String
        Return FormatausgabeWährung(Wert, Nachkommastellen, Währung)
    End Function

    Public Function FormatausgabeWährungStatistik(ByVal Wert As String, ByVal Nachkommastellen As Integer, ByVal Währung As String) As String
        Return FormatausgabeWährung(CDec(Wert), Nachkommastellen, Währung)
    End Function

    ''' <summary>Currency code of the data ("EUR") to its sign ("€"); other codes stay.</summary>
    Public Function ConvertWährung(ByVal Währung As String) As String
        Select Case Trim(Währung).ToUpperInvariant()
            Case "EUR" : Return "€"
            Case "GBP" : Return "£"
            Case "USD" : Return "$"
            Case Else : Return Trim(Währung)
        End Select
    End Function

    ''' <summary>Step of the price fields: one unit of the last decimal place.</summary>
    Public Function PreisincrementCis(ByVal Nachkommastellen As Integer) As Decimal
        Return 1D / CDec(10 ^ Nachkommastellen)
    End Function

    Public Function PreisincrementGalravan(ByVal Nachkommastellen As Integer) As Decimal
        Return PreisincrementCis(Nachkommastellen)
    End Function

    ''' <summary>Lock flags as eight binary digits: 5 gives "00000101".</summary>
    Public Function DecToBin_str(ByVal Wert As Long) As String
        Return Convert.ToString(Wert, 2).PadLeft(8, "0"c)
    End Function

    Public Function Bin_strToDec(ByVal Wert As String) As Integer
        If Trim(Wert) = "" Then Return 0
        Return Convert.ToInt32(Trim(Wert), 2)
    End Function

    ''' <summary>Binary digits to their value: "0000101" gives 5.</summary>
    Public Function Bin2Byte(ByVal Bits As String) As Byte
        Return Convert.ToByte(Bits, 2)
    End Function

    ''' <summary>A byte as binary digits without leading zeros: 5 gives "101".</summary>
    Public Function Byte2Bin(ByVal Wert As Byte) As String
        Return Convert.ToString(Wert, 2)
    End Function

    ''' <summary>The country list entry of a telephone code, empty if there is none.</summary>
    Public Function LändercodeToString(ByVal Ländercode As Integer) As String
        For Each Land As String In If(CountryCode = "Englisch", ENcountryliste, DEcountryliste)
            If StringToLändercode(Land) = CStr(Ländercode) Then Return Land
        Next
        Return String.Empty
    End Function

    ''' <summary>The code in parentheses of a country list entry: "Schweiz (41)" gives "41".</summary>
    Public Function StringToLändercode(ByVal Land As String) As String
        Dim Anfang As Integer = Land.LastIndexOf("("c)
        Dim Ende As Integer = Land.LastIndexOf(")"c)
        If Anfang < 0 Or Ende < Anfang Then Return Trim(Land)
        Return Land.Substring(Anfang + 1, Ende - Anfang - 1).Trim()
    End Function

    ''' <summary>
    ''' Writes a control's value (with its unit) into an Excel cell if the control is shown, and
    ''' returns the number of rows used (1 or 0).
    ''' </summary>
    Public Function ValueToExcel(ByVal Zelle As C1.C1Excel.XLCell, ByVal Stil As C1.C1Excel.XLStyle, ByVal Steuerelement As Control, ByVal Wert As Object, ByVal Einheit As String) As Integer
        If Not Steuerelement.Visible Then Return 0
        If Einheit = "" Then
            Zelle.SetValue(Wert, Stil)
        Else
            Zelle.SetValue(String.Format("{0} {1}", Wert, Einheit), Stil)
        End If
        Return 1
    End Function
#End Region

End Module
