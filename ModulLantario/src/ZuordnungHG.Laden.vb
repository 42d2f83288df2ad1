' Builds and places the selection layout of this user control, chosen by machine type, selection
' type and data type, and keeps its price options and values up to date. The Load handler runs
' first: it decides between a touch layout driven by an HMI ini file, a layout with ten price and
' ten setting rows, a 32-selection layout or a cup layout. It adds the chosen control, sizes the
' whole control and sets the shared flags boolMitTouch and MehrfachProdukte. VisibleChanged reads
' those flags to know which child control exists before resetting and moving it, then reloads
' values and tooltips. Leave saves the data, and Preise_Leave clears two price-change flags.
Option Strict Off
Option Explicit On
Imports system.Drawing
Imports system.Windows.Forms
Imports FehlerMeldung

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Work is done only while the control is visible and hosted in a Cis500 form. In any other
    ''' case no layout is built and the shared flags keep their earlier values. The data object is
    ''' taken from the host form before any of the layout choices read from it.
    ''' </summary>
    Private Sub ZuordnungHG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim aktZuordnung As Cis500

            If Visible = True Then
                If TypeOf (ParentForm()) Is Cis500 Then
                    aktZuordnung = CType(ParentForm, Cis500)

                    If Not aktZuordnung Is Nothing Then
                        m_IData = aktZuordnung.getDataObj

                        i_buttonChecked = 0
                        MehrfachProdukte = False

                        ' These are the default dimensions. Only the width changes later: it
                        ' becomes 1150 for the 3x3 and 4x4 touch layouts and 1000 for the
                        ' 32-selection layout. The height stays 657 in every case.
                        Dim panelWidth As Integer = 912
                        Dim panelHeight As Integer = 657

                        With Me
                            'dem Userkontrol Größe und Lage zuordnen
                            Dim strFilename As String
                            strFilename = String.Empty

                            ' An ini file is searched for only outside Wahl_32. Data that is not
                            ' RECEIVED searches with DataFile. RECEIVED data searches with an
                            ' empty name, and only for MT_CVS_TS01; any other RECEIVED case leaves
                            ' the name empty, so no touch layout is built. Wahl_32 searches for
                            ' nothing and fixes the two cup indices at 199 and 200.
                            If WahlTyp <> Wahl_Typen.Wahl_32 Then
                                If DataTyp <> Data_Type.RECEIVED Then
                                    strFilename = SearchForHmiIni(DataFile)
                                Else
                                    If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                                        strFilename = SearchForHmiIni(String.Empty)
                                    End If
                                End If
                            Else
                                BecherIndex = 199
                                Becher2Index = 200
                            End If
                            ' For HPE with new data, a found file is dropped unless
                            ' NewDataWithTouch is set. This sends such machines to the non-touch
                            ' branch below.
                            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                                If strFilename <> String.Empty AndAlso DataTyp = Data_Type.NEWDATA Then
                                    If Not NewDataWithTouch Then
                                        strFilename = String.Empty 'Wahltouch existiert nicht
                                    End If
                                End If
                            End If

                            ' A non-empty file name is the only way into the touch layout. The
                            ' file path is handed to the new touch control before it is added to
                            ' the form.
                            If strFilename <> String.Empty Then            'nur bei Solmetorn denen die Datei vorliegt
                                chkUm2.Visible = False

                                Anwahl_Touch1 = New Anwahl_Touch()
                                Anwahl_Touch1.Pfad = strFilename

                                chkUm1.Visible = True
                                lblEbene.Visible = True
                                ' Machines other than MT_CVS_TS01 get the plain Touch type and
                                ' shrink the touch control to three quarters of its size. For
                                ' example, 800x600 becomes CInt(600) x CInt(450).
                                If MachTyp <> MACHTYPE_DEF.MT_CVS_TS01 Then
                                    WahlTyp = Wahl_Typen.Touch
                                    Anwahl_Touch1.Size = New Size(CInt(Anwahl_Touch1.Width * 3 / 4), CInt(Anwahl_Touch1.Height * 3 / 4))
                                Else
                                    ' The variant value is compared as the exact string "6406".
                                    ' Only that value gives the 4x4 grid. TS01 uses a fixed
                                    ' 585x585 touch area and the wider 1150 panel.
                                    If m_IData.Item("Variante").m_strValue = "6406" Then
                                        WahlTyp = Wahl_Typen.Touch_4x4
                                    Else
                                        WahlTyp = Wahl_Typen.Touch_3x3
                                    End If
                                    panelWidth = 1150
                                    Anwahl_Touch1.Size = New Size(CInt((585)), CInt((585)))
                                End If

                                ' BringToFront keeps the newly added layout above the controls
                                ' that were already placed on the form.
                                Me.Controls.Add(Anwahl_Touch1)
                                Anwahl_Touch1.BringToFront()
                                boolMitTouch = True
                                MehrfachProdukte = False
                            Else
                                ' kein Touch bei HPE
                                chkUm2.Visible = True
                                ' HPE without a touch file gets ten price rows in pnlPreise and
                                ' ten setting rows in pnlEinstellungen. Each row is wired to the
                                ' Leave and change handlers of this class.
                                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                                    Anwahl_Piacere1 = New Anwahl_Piacere()
                                    Me.Controls.Add(Anwahl_Piacere1)
                                    Anwahl_Piacere1.BringToFront()
                                    boolMitTouch = False
                                    MehrfachProdukte = False

                                    'Mehrfachanwahl überträgt bis zu 10 Produkte zur HPE
                                    Dim PiaPanelLocation() As System.Drawing.Point = _
                                        {New Drawing.Point(138, 19), New Drawing.Point(138, 113), New Drawing.Point(138, 207), New Drawing.Point(138, 301), New Drawing.Point(138, 395), New Drawing.Point(632, 19), New Drawing.Point(632, 113), New Drawing.Point(632, 207), New Drawing.Point(632, 301), New Drawing.Point(632, 395)}
                                    Dim WahlLocation() As System.Drawing.Point = _
                                        {New Drawing.Point(6, 184), New Drawing.Point(6, 278), New Drawing.Point(6, 372), New Drawing.Point(6, 466), New Drawing.Point(6, 562), New Drawing.Point(633, 184), New Drawing.Point(633, 278), New Drawing.Point(633, 372), New Drawing.Point(633, 466), New Drawing.Point(633, 562)}
                                    ' z runs from 1 to 10 and is used as the TabIndex, while both
                                    ' arrays are zero-based, hence z - 1. For example, z = 6 takes
                                    ' PiaPanelLocation(5) = (632, 19) and WahlLocation(5) = (633,
                                    ' 184). That is the top of the right-hand column, because the
                                    ' first five rows sit in the left column.
                                    For z As Integer = 1 To 10
                                        Dim Preisanzeige As New Preisanzeige

                                        Preisanzeige.Location = PiaPanelLocation(z - 1)
                                        Preisanzeige.Size = New System.Drawing.Size(115, 26)
                                        Preisanzeige.TabIndex = z

                                        Me.pnlPreise.Controls.Add(Preisanzeige)
                                        AddHandler Preisanzeige.Leave, AddressOf PreisanzeigeLeave
                                        AddHandler Preisanzeige.PreisChange, AddressOf PreisanzeigePreisChange

                                        Dim wahlEinstellungen As New Wahleinstellung

                                        wahlEinstellungen.Location = WahlLocation(z - 1)
                                        wahlEinstellungen.Size = New System.Drawing.Size(256, 32)
                                        wahlEinstellungen.TabIndex = z
                                        wahlEinstellungen.BackColor = Color.Transparent
                                        wahlEinstellungen.ShowState = Wahleinstellung.Ausrichtung.horizontal_normal
                                        pnlEinstellungen.Controls.Add(wahlEinstellungen)
                                        AddHandler wahlEinstellungen.Leave, AddressOf WahleinstellungLeave
                                        AddHandler wahlEinstellungen.StateChange, AddressOf WahleinstellungStateChange
                                    Next
                                ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                                        chkUm2.Visible = False
                                        panelWidth = 1000

                                        Anwahl_Sigusto32_1 = New Anwahl_Sigusto32()
                                        Me.Controls.Add(Anwahl_Sigusto32_1)

                                        Anwahl_Sigusto32_1.BringToFront()

                                        boolMitTouch = False
                                        Anwahl_Sigusto32_1.state = 0

                                        MehrfachProdukte = False
                                    End If
                                ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                    chkUm2.Visible = False
                                    chkUm1.Visible = False
                                    lblEbene.Visible = False

                                    Anwahl_SielCup1 = New Anwahl_SielCup()
                                    Me.Controls.Add(Anwahl_SielCup1)
                                    Anwahl_SielCup1.BringToFront()

                                    boolMitTouch = False
                                    Anwahl_SielCup1.state = 0
                                    MehrfachProdukte = True
                                End If
                            End If
                            ' The size is applied after every branch, using whatever panelWidth
                            ' the chosen layout left behind.
                            Size = New System.Drawing.Size(panelWidth, panelHeight)
                        End With
                        InputLog("Start zuordnung_piacere")
                    End If
                End If
            End If
        Catch exept As System.Exception
            ' Any failure while building the layout is reported as a no-machine error, and the
            ' control disposes itself.
            Fehler.Meldung(Fehler.Art.keinAutomat, "KeinAutomat", exept.Message, exept.StackTrace)
            MyBase.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every change of visibility, not only the first. It refreshes the data object,
    ''' relabels the price options, repositions the existing layout and reloads the values.
    ''' </summary>
    Private Sub ZuordnungHG_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try
            If Visible = True Then
                If TypeOf (ParentForm()) Is Cis500 Then
                    Dim aktZuordnung As Cis500 = CType(ParentForm, Cis500)

                    If Not aktZuordnung Is Nothing Then

                        m_IData = aktZuordnung.getDataObj
                        ' Eva6_1 swaps PreisB for the two price-list options. Only CountryCode
                        ' "Deutsch" gives German labels; every other code gets English. optPreisA
                        ' is checked again each time the control becomes visible.
                        If EvaState = newEvaState.Eva6_1 Then
                            If CountryCode = "Deutsch" Then
                                optPreisA.Text = "Barpreis"
                            Else
                                optPreisA.Text = "Cash price"
                            End If

                            optPreisliste1.Visible = True
                            optPreisliste2.Visible = True

                            optPreisB.Visible = False
                        Else
                            If CountryCode = "Deutsch" Then
                                optPreisA.Text = "PreisA"
                            Else
                                optPreisA.Text = "PriceA"
                            End If

                            optPreisliste1.Visible = False
                            optPreisliste2.Visible = False

                            optPreisB.Visible = True
                        End If
                        optPreisA.Checked = True

                        ' Layouts are only moved while ProjektStart is set. Tab 0 places them
                        ' further right (x 460 or 465), and the other tabs place them further left
                        ' (x 274, 350 or 270). The Piacere layout is shifted up by 20 pixels on
                        ' both sides.
                        If ProjektStart Then
                            'bei Bearbeitung eines Projektes kann die Automatenart eventl. 
                            'nur über die Zuordnung verändert werden
                            If TabControl3.SelectedIndex = 0 Then
                                ' boolMitTouch and the type checks mirror the choices made in
                                ' Load, so each call reaches only the child control that Load
                                ' created. The touch layout is reset on both tab paths. The
                                ' 32-selection and cup layouts are reset only on the second path.
                                If boolMitTouch Then
                                    Anwahl_Touch1.Reset()
                                    'also nur Brühgruppen anzeigen
                                    If WahlTyp = Wahl_Typen.Touch Then
                                        Anwahl_Touch1.Location = New Point(460, 0)
                                    ElseIf WahlTyp = Wahl_Typen.Touch_3x3 Or WahlTyp = Wahl_Typen.Touch_4x4 Then
                                        Anwahl_Touch1.Location = New Point(460, 40)
                                    End If
                                Else
                                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                                        Anwahl_Piacere1.Location = New Point(460, -20)
                                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                                            Anwahl_Sigusto32_1.Location = New Point(465, 0)
                                        End If
                                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                        Anwahl_SielCup1.Location = New Point(465, 0)
                                    End If
                                End If
                            Else
                                If boolMitTouch Then
                                    Anwahl_Touch1.Reset()
                                    Anwahl_Touch1.Location = New Point(274, 0)
                                Else
                                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                                        Anwahl_Piacere1.Location = New Point(274, -20)
                                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                                            Anwahl_Sigusto32_1.Reset()
                                            Anwahl_Sigusto32_1.Location = New Point(350, 0)
                                        End If
                                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                        Anwahl_SielCup1.Reset()
                                        Anwahl_SielCup1.Location = New Point(270, 0)
                                    End If
                                End If
                            End If
                        End If

                        ' Values and tooltips are reloaded whenever the control becomes visible
                        ' inside a Cis500 form, whether or not ProjektStart is set.
                        ZuordnungWerteLesen()
                        UmToolTips()
                    End If


                End If
            End If

        Catch exept As System.Exception
            ' Errors are handled the same way as in Load: the message is reported and the control
            ' disposes itself.
            Fehler.Meldung(Fehler.Art.keinAutomat, "KeinAutomat", exept.Message, exept.StackTrace)
            MyBase.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the data each time focus leaves the control. A failure is reported as a Windows error,
    ''' and unlike the other handlers the control is not disposed.
    ''' </summary>
    Private Sub ZuordnungHG_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        Try
            InputLog("Ende ZuordnungHG")
            DataSave()
        Catch exept As System.Exception
            Fehler.Meldung(Fehler.Art.FehlerImWindows, "", exept.Message, exept.StackTrace)
        End Try
    End Sub

#Region "Preisänderung bei Preisliste1 ausgelöst"
    ''' <summary>
    ''' Clears both flags whenever focus leaves Preise, so neither one is still set right after that
    ''' control loses focus. Errors are only reported.
    ''' </summary>
    Public Sub Preise_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preise.Leave
        Try

            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False
        Catch exept As System.Exception
            Fehler.Meldung(Fehler.Art.FehlerImWindows, "", exept.Message, exept.StackTrace)
        End Try
    End Sub

#End Region

End Class
