' Fills a user control that assigns vending selections to motors and buttons. It reads the frame
' layout of the machine variant from motor.ini and the selection data from m_IData.
' ZuordnungWerteLesen rebuilds everything on each call: it resolves the ini path and offset,
' recreates normal frames (m_Frame) and promo frames (p_Frame) with one grid row per button, and
' loads the per-selection lists in parallel. It then groups selection numbers by motor in MoWa and
' pushes those groups and the motor entries into the buttons. Frames must be read before
' MaxMotorNumber is called, and map must be filled before the promo buttons are served.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.Compatibility.VB6

Imports NordaTra
Imports BasisModul
Imports FehlerMeldung

Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

    ''' <summary>
    ''' Relative path, looked up first as given and then under the application's startup folder; if
    ''' neither exists, reading stops with an error message.
    ''' </summary>
    Const INI_FILE As String = ".\\motor.ini"

    ''' <summary>
    ''' Normal frames go in m_Frame and frames marked PROMO go in p_Frame; this control disposes and
    ''' clears both at the start of every reading.
    ''' </summary>
    Private m_Frame As ArrayList
    Private p_Frame As ArrayList
    ''' <summary>
    ''' Maps promo keys such as "P3" to selection numbers; cleared on each reading, filled from
    ''' product names starting with "++", and queried through P2W for promo buttons.
    ''' </summary>
    Private map As W2P_map
    Private m_IData As CIData

    ''' <summary>
    ''' These lists run parallel: entry k belongs to selection number k + 1 + m_Offset, and all are
    ''' refilled on each reading. Preis_PC7 is emptied again unless mach_EVA is "6.1".
    ''' </summary>
    Private Preis As ArrayList      'Price
    Private Preis_PC7 As ArrayList  'Price PC 7
    Private PreisList1DA As ArrayList 'Price from price list 1
    Private PreisList2DA As ArrayList 'Price from price list 2
    Private Motorliste As ArrayList 'MotorList
    Private Sperren As ArrayList    'Locks
    Private ProduktName As ArrayList    'ProductName
    ''' <summary>
    ''' Indexed by motor number; each entry is an ArrayList of selection numbers as strings. Entry 0
    ''' is emptied after filling, because "00" stands for no motor.
    ''' </summary>
    Private MoWa As ArrayList

    Private Version As DataObj
    Private AutomatenNr As DataObj
    Private Nachkommastellen As DataObj
    Private Währung As DataObj
    Private KF_Preislisten As DataObj

    Private intNachkommastellen As Integer
    Private strWährung As String

    Private m_strCurrencySign As String
    Private m_strVariante As String
    ''' <summary>
    ''' When True, every selection's motor value is reset to "00" during reading, so no selection
    ''' keeps a motor.
    ''' </summary>
    Public dontUseMotorValuesTheyAreBrokenDefaults As Boolean

    ''' <summary>
    ''' Set during reading from the machine type name: the three listed types show price lists and
    ''' E60, and every other type hides both.
    ''' </summary>
    Private showPriceLists As Boolean
    Private hideE60 As Boolean

    ''' <summary>
    ''' Gets one row per button of every frame, normal and promo, in frame order; it is created on
    ''' the first reading and only has its rows cleared after that.
    ''' </summary>
    Public WithEvents dgvPriceWahl As System.Windows.Forms.DataGridView
    ' Created in SettingDataGridView.
    Private colWahl, colBarPrice, colBez, colPriceList1DA, colPriceList2DA, colMotorList As DataGridViewTextBoxColumn
    Private colFlag1, colFlag2, colFlag3, colFlag4, colFlag5, colFlag6, colFlag7, colFlag8 As DataGridViewCheckBoxColumn
    Private gbPriceWahl As GroupBox
    Private WithEvents btCommit, btCancel As Button

#End Region

    ''' <summary>
    ''' Reads the frames of the machine variant from motor.ini and assigns the selection data to them.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        Dim i As System.Text.StringBuilder
        Dim c As Integer
        Dim Anzahl As String, sec As String
        Dim nof_bytes As Long
        Dim iniPath As String
        Dim iniDatei As System.IO.FileInfo
        Dim shortpath As String
        Dim j As Integer
        Dim i1 As Integer

        Dim frame As MFrame
        Dim frameName As String
        Dim cnt As Integer, k As Integer

        Dim buttonClicked As Boolean

        Try
            iniPath = INI_FILE

            c = 1

            i = New System.Text.StringBuilder("", 256)

            If Dir(INI_FILE) = "" Then
                iniPath = Application.StartupPath.Replace("\", "\\") + "\\" + INI_FILE
                If Dir(iniPath) = "" Then
                    Fehler.Meldung(Fehler.Art.laufen, "KeineMotorIni")
                    Throw New Exception("Error: File motor.ini not found.")
                End If
            End If

            iniDatei = New System.IO.FileInfo(INI_FILE)
            shortpath = iniDatei.FullName

            Nachkommastellen = m_IData("Nachkommastellen")
            Währung = m_IData("Waehrung")

            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            m_strCurrencySign = strWährung
            Version = m_IData("Version")

            ' Because m_strVariante is a field, a switch to FS_40_XL persists, and every later
            ' lookup of OFFSET and frames uses the XL section.
            If m_strVariante = "FS_40" AndAlso Version.m_strValue.Trim.ToUpper.StartsWith("ROM") Then
                m_strVariante = "FS_40_XL"
            End If

            AutomatenNr = m_IData("AutomatenNr")

            'Offset	e.g. [FS_25] OFFSET=1
            nof_bytes = GetPrivateProfileString(m_strVariante, "OFFSET", Nothing, i, i.Capacity, iniPath)
            If nof_bytes > 0 Then
                m_IData.m_Offset = CInt(i.ToString)
            Else
                Fehler.Meldung(Fehler.Art.laufen, "KeineOffsetInIni")

                If m_IData.m_typ.Name = "FK" Then
                    m_IData.m_Offset = 0
                Else
                    m_IData.m_Offset = 9
                End If
            End If


            ' KF_Preislisten is only fetched in this branch and keeps its earlier value for other
            ' types.
            If m_IData.m_typ.Name = "FS/SUE/Robimat/Robimat XL" Or
               m_IData.m_typ.Name = "FS/SUE-LM" Or
               m_IData.m_typ.Name = "FK" Then
                hideE60 = False
                KF_Preislisten = m_IData("Control Flag 1")
                showPriceLists = True
            Else
                hideE60 = True
                showPriceLists = False
            End If


            map.clearMap()
            If IsNothing(dgvPriceWahl) Then
                SettingDataGridView()
            Else
                dgvPriceWahl.Rows.Clear()
            End If
            ' The frames of an earlier reading go, so reading again does not stack them.
            For Each Alt As Control In m_Frame : Alt.Dispose() : Next
            For Each Alt As Control In p_Frame : Alt.Dispose() : Next
            m_Frame.Clear()
            p_Frame.Clear()
            ' Keys F_1, F_2 and so on are read in sequence, and the first missing number ends the
            ' loop. If F_3 is absent, F_4 and later frames are never created. The final pass, with
            ' nof_bytes = 0, creates nothing.
            Do
                ' Set name of frame, e.g. "F_1"
                frameName = "F_" + c.ToString("0")
                nof_bytes = GetPrivateProfileString(m_strVariante, frameName, Nothing, i, i.Capacity, iniPath)
                If nof_bytes > 0 Then
                    frame = New MFrame
                    sec = i.ToString

                    Me.Controls.Add(frame)
                    ' An ini value containing "PROMO" marks a promo frame: it is initialised with
                    ' True, gets its own copy handlers, and is stored in p_Frame instead of
                    ' m_Frame.
                    If sec.IndexOf("PROMO") = -1 Then
                        frame.init(m_strVariante, frameName, iniPath, False)
                        AddHandler frame.m_ContextMenu.MenuItems(0).Click, AddressOf kopiereZuFSSUEclick
                        AddHandler frame.m_ContextMenu.MenuItems(1).Click, AddressOf kopiereAktuelleFSSUEclick
                        AddHandler frame.m_ContextMenu.MenuItems(2).Click, AddressOf kopiereAlleScrollFSSUEclick
                        For i1 = 0 To frame.btnCount - 1
                            AddHandler frame.btn(i1).MouseClick, AddressOf ButtonMouseClick
                            dgvPriceWahl.Rows.Add()
                        Next
                        frame.Show()
                        m_Frame.Add(frame)
                    Else
                        frame.init(m_strVariante, frameName, iniPath, True)
                        AddHandler frame.m_ContextMenu.MenuItems(0).Click, AddressOf kopiereZuFSSUElclick
                        AddHandler frame.m_ContextMenu.MenuItems(1).Click, AddressOf kopiereAktuelleFSSUElclick
                        AddHandler frame.m_ContextMenu.MenuItems(2).Click, AddressOf kopiereAlleScrollFSSUElclick
                        For i1 = 0 To frame.btnCount - 1
                            AddHandler frame.btn(i1).MouseClick, AddressOf ButtonMouseClick
                            dgvPriceWahl.Rows.Add()
                        Next
                        frame.Show()
                        p_Frame.Add(frame)
                    End If

                End If

                c = c + 1
            Loop While Not (nof_bytes = 0)


            Preis.Clear()
            Preis_PC7.Clear()
            PreisList1DA.Clear()
            PreisList2DA.Clear()
            Motorliste.Clear()
            Sperren.Clear()
            ProduktName.Clear()
            MoWa.Clear()

            'Daten einlesen
            k = 1
            ' Reading stops at the first k whose WahlPreis_k is Nothing. The other six lists get
            ' their entry for each k whatever it holds, so all seven keep the same length, and
            ' Anzahl is that count.
            Do While Not m_IData("WahlPreis_" & k) Is Nothing
                Preis.Add(m_IData("WahlPreis_" & k))
                Preis_PC7.Add(m_IData("WahlPreis_PC7_" & k))
                PreisList1DA.Add(m_IData("WahlPreisL1DA_" & k))
                PreisList2DA.Add(m_IData("WahlPreisL2DA_" & k))
                Sperren.Add(m_IData("SperrenWahl_" & k))
                ProduktName.Add(m_IData("WahlBez_" & k))
                Motorliste.Add(m_IData("WahlSchacht_" & k))
                k = k + 1
            Loop
            Anzahl = CStr(k - 1)

            If m_IData.mach_EVA <> "6.1" Then
                Preis_PC7.Clear()
            End If

            'Liste Platz p_Frame(<VM-Platzr>, <Anz>, <Motor-Col>)

            'KFA20-6.1: ein Motor erstreckt sich über zwei Platznummern
            'SUE 20-6.1: ein Motor erstreckt sich über drei Platznummern
            'KFA20-6.0: ein Motor erstreckt sich über eine Platznummer
            'KF 75/120/125: ein Motor erstreckt sich über eine Platznummer
            For i1 = 0 To MaxMotorNumber()
                MoWa.Add(New ArrayList)
            Next

            For k = 0 To Anzahl - 1
                ' A motor value is a string of two-digit motor numbers. An entry that is neither
                ' available nor modified, or any entry while the override flag is set, becomes
                ' "00". DataCompare receives the object and its new value before the value is
                ' assigned.
                If (Motorliste(k).m_bAvailable = False And Motorliste(k).m_bModified = False) Or dontUseMotorValuesTheyAreBrokenDefaults Then
                    DataCompare(Motorliste(k), "00")
                    Motorliste(k).m_strValue = "00"
                End If
                If ProduktName(k).m_strValue Is Nothing Then
                    DataCompare(ProduktName(k), "")
                    ProduktName(k).m_strValue = ""
                End If

                buttonClicked = False
                ' Only buttons of normal frames are searched; a selection shown only on a promo
                ' button gets no motor grouping.
                For j = 0 To m_Frame.Count - 1
                    For i1 = 0 To CInt(m_Frame(j).btnCount - 1)
                        If m_Frame(j).btn(i1).selection = k + 1 + m_IData.m_Offset Then
                            buttonClicked = True
                        End If
                    Next
                Next
                If buttonClicked Then
                    Dim restMotoren As String = Motorliste(k).m_strValue
                    Dim content As String = CStr(k + 1 + m_IData.m_Offset)
                    ' Example: with offset 9 and k = 0, the motor value "0512" adds "10" to
                    ' MoWa(5) and then to MoWa(12). MoWa grows when a number exceeds its size.
                    Do While restMotoren <> "" 'Verteilung der einzelenen Motoren auf mehrere Platznummern
                        While CDbl(restMotoren.Substring(0, 2)) >= MoWa.Count
                            MoWa.Add(New ArrayList) 'Erzeugung einer neuen Motornummer (auch wenn es diese Motornummer im Automaten nicht gibt)
                        End While
                        MoWa(CInt(restMotoren.Substring(0, 2))).Add(content)
                        restMotoren = restMotoren.Remove(0, 2)
                    Loop
                End If

                ' Example: at selection 10, the name "++3Cola" adds P3 -> "10" to map, and the
                ' next block shortens the name to "Cola".
                If ProduktName(k).m_strValue.IndexOf("++") = 0 Then
                    map.addToMap("P" & ProduktName(k).m_strValue.Substring(2, 1), CStr(k + 1 + m_IData.m_Offset))
                End If

                If ProduktName(k).m_strValue.IndexOf("++") = 0 Then
                    DataCompare(ProduktName(k), ProduktName(k).m_strValue.Remove(0, 3))
                    ProduktName(k).m_strValue = ProduktName(k).m_strValue.Remove(0, 3)
                End If
            Next k
            '-----------------------------------
            ' Select VendingMachine selection fields in UI
            '-----------------------------------
            MoWa(0).Clear()

            For cnt = 0 To m_Frame.Count - 1
                For k = 0 To CInt(m_Frame(cnt).btnCount - 1)
                    ' The button's selection minus 1 minus the offset gives the index into the
                    ' parallel lists. Example: selection 10 with offset 9 reads Motorliste(0).
                    m_Frame(cnt).btn(k).setSelection(MoWa(m_Frame(cnt).btn(k).motor))
                    m_Frame(cnt).btn(k).setMotorList(Motorliste(CInt(m_Frame(cnt).btn(k).selection - 1 - m_IData.m_Offset)))
                Next
            Next
            For cnt = 0 To p_Frame.Count - 1
                For k = 0 To CInt(p_Frame(cnt).btnCount - 1)
                    ' A promo button's selection is a promo number, which map.P2W turns into a
                    ' selection number before the same index arithmetic. This works only because
                    ' map was filled in the loop above.
                    p_Frame(cnt).btn(k).setMotorList(Motorliste(map.P2W(CStr(p_Frame(cnt).btn(k).selection)) - 1 - m_IData.m_Offset))
                Next
            Next

            InitPromos()

        Catch ex As System.Exception
            ' Any exception, including the missing-ini one thrown above, ends the reading here
            ' with a critical message, and frames created before the failure stay on the control.
            Fehler.Meldung(Fehler.Art.kritisch, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the highest motor number among buttons of normal frames only, or 0 when there are
    ''' none. MaoWa is sized from it, and larger numbers found in motor strings grow MoWa later.
    ''' </summary>
    Public Function MaxMotorNumber() As Integer
        Dim ret As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim SearchFields As Integer = 0

        For j = 0 To m_Frame.Count - 1
            For i = 0 To CInt(m_Frame(j).btnCount - 1)
                If CInt(m_Frame(j).btn(i).motor) > ret Then
                    ret = m_Frame(j).btn(i).motor
                End If
            Next

            SearchFields += m_Frame(j).btnCount
        Next

        Return ret
    End Function

End Class
