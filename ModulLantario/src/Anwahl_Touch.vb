' Builds a touch panel of AnwahlTouch selection buttons from an INI layout file and passes their
' events on to the owner. Load reads the layout section by section, scales it by Faktor and
' spreads the buttons over up to three panels; the option buttons show one panel at a time. Every
' button is wired to the same private handlers, which keep one button checked per panel and
' re-raise its events. The properties push texts, state and price settings down to the buttons,
' which are identified by TabIndex; State 4 marks the page-switch button. A command button starts
' an external editor, and a background thread serves the editor's data over a named pipe and
' forwards each message it sends back.
Imports BasisModul
Imports Microsoft.Win32
Partial Public Class Anwahl_Touch
#Region "Definitionen"
    ''' <summary>
    ''' Wahl is indexed by a button's TabIndex; the Wahltext setter reads it that way for the
    ''' buttons on pnlWahlen.
    ''' </summary>
    Public Structure newWahltexte
        Dim Wahl() As String
    End Structure
    ''' <summary>
    ''' One sender-only signature is shared by the click, text-change and text-leave events; the
    ''' handlers below pass the child button as sender.
    ''' </summary>
    Public Delegate Sub DelAnwahlCheckChange(ByVal Sender As Object)
    Public Delegate Sub NewData(ByVal Data As String)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    Public Delegate Sub newSetReset()
    ''' <summary>
    ''' State carries the child's new setting value, which SetEinstellungChange passes on unchanged.
    ''' </summary>
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte)
#End Region

    Event AnwahlCheckChange As DelAnwahlCheckChange
    ''' <summary>
    ''' AnwahlClick and the text, setting and price events below are re-raised by the private Set
    ''' handlers, with the child button as sender, never this control.
    ''' </summary>
    Event AnwahlClick As DelAnwahlCheckChange
    Event TextChange As DelAnwahlCheckChange
    Event TextLeave As DelAnwahlCheckChange
    Event WahleinstellungChange As newStateChange
    Event PreisChange As newPreisChange
    Event PreisLeave As newPreisChange
    ''' <summary>
    ''' Raised after every panel switch, once all buttons have been unchecked.
    ''' </summary>
    Event SetReset As newSetReset
    ''' <summary>
    ''' Raised on the pipe thread, not on the UI thread, once for each complete message the editor
    ''' sends back.
    ''' </summary>
    Event NewDataFromSieDesigner As NewData
    Dim _Textanzeige As String
    Dim _Wahltexte As newWahltexte
    ''' <summary>
    ''' The last value given to State; it is pushed to every button except the page-switch button.
    ''' </summary>
    Dim _State As Byte
    Dim _Preiswerte As PreisDaten
    ''' <summary>
    ''' One ToolTip is shared by all buttons and their text boxes; it is disposed together with this
    ''' control.
    ''' </summary>
    Dim ToolTipInfo As New ToolTip
    ''' <summary>
    ''' Path of the editor executable. Load replaces it with a path from the registry when that key
    ''' exists, and the editor button is enabled only if the file exists.
    ''' </summary>
    Dim PipeEmpfänger As String = "SieDesignerTest.exe"
    ''' <summary>
    ''' Data sent to the editor on the pipe's first connection; cmdSieDesigner_Click fills it from
    ''' the parent before the pipe thread starts.
    ''' </summary>
    Dim WriteText As String
    ''' <summary>
    ''' The editor has to connect to a pipe with this name.
    ''' </summary>
    Dim pipeName As String = "SielectorPipe"
    ''' <summary>
    ''' Shared by two threads: the pipe thread creates it, and the click handler may take it away
    ''' and dispose it to end a wait.
    ''' </summary>
    Dim pipeServer As System.IO.Pipes.NamedPipeServerStream
    ''' <summary>
    ''' Number of bytes asked for in each pipe Read; a longer message arrives over several reads.
    ''' </summary>
    Private ReadOnly BufferSize As Integer = 256
    ''' <summary>
    ''' Path of the INI layout file. It must be set before the control loads, and it is also passed
    ''' to the editor.
    ''' </summary>
    Public Pfad As String
    ''' <summary>
    ''' Scale applied to INI positions and sizes: 0.75 by default and 1 for MT_CVS_TS01. SetWeitere
    ''' also uses it for the page shift.
    ''' </summary>
    Dim Faktor As Double = 0.75
    ''' <summary>
    ''' True while the second page of pnlWahlen is shown; SetWeitere toggles it.
    ''' </summary>
    Dim boolWeitereClick As Boolean = False
    ''' <summary>
    ''' Price display settings that the Preiswerte setter copies into every button's Preisanzeige1.
    ''' </summary>
    Public Structure PreisDaten
        Dim Währung As String
        Dim Increment As Decimal
        Dim DecimalPlaces As Integer
    End Structure

    ''' <summary>
    ''' Builds the whole layout once in this order: find the editor, size the control for the
    ''' machine type, create the main buttons, then either the two extra panels (MT_HPE) or the
    ''' optional step and page buttons. Faktor must be final before the first INI value is scaled.
    ''' </summary>
    Private Sub Anwahl_Touch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AnzahlWahlen As Integer
        Dim key As RegistryKey
        Dim FontSize As Single = 12
        Dim Wahlen1 As AnwahlTouch
        Dim Wahlen2 As AnwahlTouch
        Try
            ' Only the first value stored under the key is read. Its data is taken as the editor's
            ' directory, and the executable name is appended to it.
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Lantario\" & "SiDesigner", True)
            If Not IsNothing(key) Then
                Dim values() As String = key.GetValueNames()
                PipeEmpfänger = key.GetValue(values(0)) & "\SiDesigner.exe"
                key.Close()
            End If
            ' Without the editor file the button stays visible but disabled; MT_CVS_TS01 hides it
            ' completely.
            If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                cmdSieDesigner.Visible = False
            Else
                cmdSieDesigner.Visible = True
                cmdSieDesigner.Enabled = IO.File.Exists(PipeEmpfänger)
            End If
            ' Only pnlWahlen starts visible, and both extra option buttons start hidden. Each is
            ' shown below only if its INI section exists.
            pnlEspresso.Visible = False
            pnlZuwahlen.Visible = False
            pnlWahlen.Visible = True
            optZuwahlen.Visible = False
            optEspresso.Visible = False
            ' Example: for MT_HPE the control becomes 360 by 645 pixels, which is 480 and 860
            ' times 0.75.
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                optWahlen.Visible = True
                optWahlen.Checked = True
                cmdSieDesigner.Location = New Point(85, 30)
                pnlBedienung.Location = New System.Drawing.Point(0, 60)
                Me.Size = New System.Drawing.Size(CInt(480 * Faktor), CInt(860 * Faktor))
            Else
                optWahlen.Visible = False
                ' MT_CVS_TS01 keeps a fixed 585 by 585 size. It sets Faktor to 1 before any INI
                ' value is scaled and uses font size 10 instead of 12.
                If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                    pnlBedienung.Location = New Point(0, 0)
                    Me.Size = New System.Drawing.Size(585, 585)
                    Faktor = 1
                    FontSize = 10
                Else
                    cmdSieDesigner.Location = New Point(85, 10)
                    pnlBedienung.Location = New Point(0, 40)
                    Faktor = 0.75
                    Me.Size = New System.Drawing.Size(CInt(480 * Faktor), CInt(860 * Faktor))
                End If
            End If
            ' Panel sizes come from the WAHLEN section and are scaled, and a missing key reads as
            ' 0. pnlWahlen's position is used as read, without scaling.
            pnlBedienung.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "Height") * Faktor))
            pnlWahlen.Location = New Point(ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "x"), ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "y"))
            pnlWahlen.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "Height") * Faktor))
            pnlWahlen.BackColor = ReadIniFileColor(Pfad, "FORM1", "FORM1", "BackColor")
            ' An AnzahlWahlen of 0, or a missing value, creates no buttons. Button i reads the
            ' section WAHL(i+1), so the first button reads WAHL1.
            AnzahlWahlen = ReadIniFileInteger(Pfad, "FORM1", "WAHLEN", "AnzahlWahlen")
            ' TabIndex is the loop counter starting at 0, so WAHL1 gets TabIndex 0. Wahltext and
            ' SetToolTip depend on this numbering.
            For zähle As Integer = 0 To AnzahlWahlen - 1
                ' A section with Wahlindex 15 and PZFeld 8 gives an extra-narrow button kept in
                ' newEigeneTasse, which SetWeitere moves. Every other section gives a normal
                ' button with FontSize.
                If ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "Wahlindex") = 15 And ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "PZFeld") = 8 Then
                    newEigeneTasse = New AnwahlTouch
                    newEigeneTasse.TabIndex = zähle
                    newEigeneTasse.Location = New Point(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "y") * Faktor))
                    newEigeneTasse.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "Height") * Faktor))
                    newEigeneTasse.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.veritkal_extraschmal
                    pnlWahlen.Controls.Add(newEigeneTasse)
                    ' Every button gets the same six handlers. This is how the panel enforces
                    ' single selection and forwards events.
                    AddHandler newEigeneTasse.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler newEigeneTasse.PreisChange, AddressOf SetPreisChange
                    AddHandler newEigeneTasse.PreisLeave, AddressOf SetPreisLeave
                    AddHandler newEigeneTasse.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler newEigeneTasse.TextChange, AddressOf SetTextChange
                    AddHandler newEigeneTasse.TextLeave, AddressOf SetTextLeave
                Else
                    newAnwahl = New AnwahlTouch
                    newAnwahl.TabIndex = zähle
                    newAnwahl.Location = New Point(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "y") * Faktor))
                    newAnwahl.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WAHL" & (zähle + 1), "Height") * Faktor))
                    newAnwahl.AnwahlFontSize = FontSize
                    pnlWahlen.Controls.Add(newAnwahl)
                    AddHandler newAnwahl.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler newAnwahl.PreisChange, AddressOf SetPreisChange
                    AddHandler newAnwahl.PreisLeave, AddressOf SetPreisLeave
                    AddHandler newAnwahl.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler newAnwahl.TextChange, AddressOf SetTextChange
                    AddHandler newAnwahl.TextLeave, AddressOf SetTextLeave
                End If

            Next
            ' Only MT_HPE gets the two extra panels. All other types instead get the optional step
            ' buttons and the page button on pnlWahlen.
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                ' The ZUWAHLEN panel is built only if its section exists in the EBENE2 block, and
                ' only then is its option button shown.
                If isIniKeyAvailable(Pfad, "EBENE2", "ZUWAHLEN") Then
                    Dim AnzahlWahlen2 As Integer
                    optZuwahlen.Visible = True
                    pnlZuwahlen.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHLEN", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHLEN", "y") * Faktor))
                    pnlZuwahlen.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHLEN", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHLEN", "Height") * Faktor))
                    pnlZuwahlen.BackColor = ReadIniFileColor(Pfad, "EBENE2", "ZUWAHLEN", "BackColor")
                    AnzahlWahlen2 = ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHLEN", "Anzahl")
                    ' Two PRODUKTSTAERKE buttons come first, followed by Anzahl ZUWAHL buttons.
                    ' Here TabIndex is the INI Wahlindex minus 1, so Wahlindex 5 gives TabIndex 4.
                    Wahlen1 = New AnwahlTouch
                    Wahlen1.TabIndex = ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE1", "Wahlindex") - 1
                    Wahlen1.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE1", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE1", "y") * Faktor))
                    Wahlen1.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE1", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE1", "Height") * Faktor))
                    pnlZuwahlen.Controls.Add(Wahlen1)
                    AddHandler Wahlen1.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler Wahlen1.PreisChange, AddressOf SetPreisChange
                    AddHandler Wahlen1.PreisLeave, AddressOf SetPreisLeave
                    AddHandler Wahlen1.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler Wahlen1.TextChange, AddressOf SetTextChange
                    AddHandler Wahlen1.TextLeave, AddressOf SetTextLeave
                    Wahlen2 = New AnwahlTouch
                    Wahlen2.TabIndex = ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE2", "Wahlindex") - 1
                    Wahlen2.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE2", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE2", "y") * Faktor))
                    Wahlen2.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE2", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "PRODUKTSTAERKE2", "Height") * Faktor))
                    pnlZuwahlen.Controls.Add(Wahlen2)
                    AddHandler Wahlen2.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler Wahlen2.PreisChange, AddressOf SetPreisChange
                    AddHandler Wahlen2.PreisLeave, AddressOf SetPreisLeave
                    AddHandler Wahlen2.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler Wahlen2.TextChange, AddressOf SetTextChange
                    AddHandler Wahlen2.TextLeave, AddressOf SetTextLeave
                    ' Wahlen1 is reused on each pass; each control keeps the handlers it was given
                    ' when it was added.
                    For zähle As Integer = 0 To AnzahlWahlen2 - 1
                        Wahlen1 = New AnwahlTouch
                        Wahlen1.TabIndex = ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHL" & (zähle + 1), "Wahlindex") - 1
                        Wahlen1.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHL" & (zähle + 1), "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHL" & (zähle + 1), "y") * Faktor))
                        Wahlen1.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHL" & (zähle + 1), "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ZUWAHL" & (zähle + 1), "Height") * Faktor))
                        pnlZuwahlen.Controls.Add(Wahlen1)
                        AddHandler Wahlen1.AnwahlClick, AddressOf setAnwahlClick
                        AddHandler Wahlen1.PreisChange, AddressOf SetPreisChange
                        AddHandler Wahlen1.PreisLeave, AddressOf SetPreisLeave
                        AddHandler Wahlen1.WahleinstellungChange, AddressOf SetEinstellungChange
                        AddHandler Wahlen1.TextChange, AddressOf SetTextChange
                        AddHandler Wahlen1.TextLeave, AddressOf SetTextLeave
                    Next
                Else
                    optZuwahlen.Visible = False
                End If

                ' The ANWAHLEN section follows the same pattern. Its buttons come from the EBENE2
                ' sections WAHL1 to WAHLn and are placed on pnlEspresso.
                If isIniKeyAvailable(Pfad, "EBENE2", "ANWAHLEN") Then
                    Dim AnzahlWahlen2 As Integer
                    optEspresso.Visible = True
                    pnlEspresso.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ANWAHLEN", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ANWAHLEN", "y") * Faktor))
                    pnlEspresso.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "ANWAHLEN", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "ANWAHLEN", "Height") * Faktor))
                    pnlEspresso.BackColor = ReadIniFileColor(Pfad, "EBENE2", "ANWAHLEN", "BackColor")
                    AnzahlWahlen2 = ReadIniFileInteger(Pfad, "EBENE2", "ANWAHLEN", "Anzahl")
                    For zähle As Integer = 0 To AnzahlWahlen2 - 1
                        Wahlen1 = New AnwahlTouch
                        Wahlen1.TabIndex = ReadIniFileInteger(Pfad, "EBENE2", "WAHL" & (zähle + 1), "Wahlindex") - 1
                        Wahlen1.Location = New Point(CInt(ReadIniFileInteger(Pfad, "EBENE2", "WAHL" & (zähle + 1), "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "WAHL" & (zähle + 1), "y") * Faktor))
                        Wahlen1.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "EBENE2", "WAHL" & (zähle + 1), "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "EBENE2", "WAHL" & (zähle + 1), "Height") * Faktor))
                        pnlEspresso.Controls.Add(Wahlen1)
                        AddHandler Wahlen1.AnwahlClick, AddressOf setAnwahlClick
                        AddHandler Wahlen1.PreisChange, AddressOf SetPreisChange
                        AddHandler Wahlen1.PreisLeave, AddressOf SetPreisLeave
                        AddHandler Wahlen1.WahleinstellungChange, AddressOf SetEinstellungChange
                        AddHandler Wahlen1.TextChange, AddressOf SetTextChange
                        AddHandler Wahlen1.TextLeave, AddressOf SetTextLeave
                    Next
                End If
            Else
                optEspresso.Visible = False
                ' The ZUCKERSTEP and WEISERSTEP buttons use the narrow vertical layout, take
                ' TabIndex from Wahlindex minus 1, and are shifted by SetWeitere.
                If isIniKeyAvailable(Pfad, "FORM1", "ZUCKERSTEP") Then
                    newZuckerstep = New AnwahlTouch
                    newZuckerstep.TabIndex = ReadIniFileInteger(Pfad, "FORM1", "ZUCKERSTEP", "Wahlindex") - 1
                    newZuckerstep.Location = New Point(CInt(ReadIniFileInteger(Pfad, "FORM1", "ZUCKERSTEP", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "ZUCKERSTEP", "y") * Faktor))
                    newZuckerstep.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "ZUCKERSTEP", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "ZUCKERSTEP", "Height") * Faktor))
                    newZuckerstep.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.vertikal_schmal
                    pnlWahlen.Controls.Add(newZuckerstep)
                    AddHandler newZuckerstep.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler newZuckerstep.PreisChange, AddressOf SetPreisChange
                    AddHandler newZuckerstep.PreisLeave, AddressOf SetPreisLeave
                    AddHandler newZuckerstep.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler newZuckerstep.TextChange, AddressOf SetTextChange
                    AddHandler newZuckerstep.TextLeave, AddressOf SetTextLeave
                End If
                If isIniKeyAvailable(Pfad, "FORM1", "WEISERSTEP") Then
                    newWeiserstep = New AnwahlTouch
                    newWeiserstep.TabIndex = ReadIniFileInteger(Pfad, "FORM1", "WEISERSTEP", "Wahlindex") - 1
                    newWeiserstep.Location = New Point(CInt(ReadIniFileInteger(Pfad, "FORM1", "WEISERSTEP", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WEISERSTEP", "y") * Faktor))
                    newWeiserstep.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WEISERSTEP", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WEISERSTEP", "Height") * Faktor))
                    newWeiserstep.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.vertikal_schmal
                    pnlWahlen.Controls.Add(newWeiserstep)
                    AddHandler newWeiserstep.AnwahlClick, AddressOf setAnwahlClick
                    AddHandler newWeiserstep.PreisChange, AddressOf SetPreisChange
                    AddHandler newWeiserstep.PreisLeave, AddressOf SetPreisLeave
                    AddHandler newWeiserstep.WahleinstellungChange, AddressOf SetEinstellungChange
                    AddHandler newWeiserstep.TextChange, AddressOf SetTextChange
                    AddHandler newWeiserstep.TextLeave, AddressOf SetTextLeave
                End If
                ' The page-switch button is marked with State 4, which the other members check in
                ' order to skip it. Its click goes only to SetWeitere and never to the selection
                ' handlers.
                If isIniKeyAvailable(Pfad, "FORM1", "WEITERE") Then
                    Weitere = New AnwahlTouch()
                    Weitere.Location = New Point(CInt(ReadIniFileInteger(Pfad, "FORM1", "WEITERE", "x") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WEITERE", "y") * Faktor))
                    Weitere.Size = New System.Drawing.Size(CInt(ReadIniFileInteger(Pfad, "FORM1", "WEITERE", "Width") * Faktor), CInt(ReadIniFileInteger(Pfad, "FORM1", "WEITERE", "Height") * Faktor))
                    Weitere.State = 4
                    If True Then
                        Weitere.txtAnwahl.Text = "weitere Produkte"
                    Else
                        Weitere.txtAnwahl.Text = "more products"
                    End If
                    pnlWahlen.Controls.Add(Weitere)
                    AddHandler Weitere.AnwahlClick, AddressOf SetWeitere
                End If
            End If
        Catch ex As Exception
            ' Any failure stops the build at that point and is reported; buttons added before it
            ' stay in place.
            Call FehlerMeldung.Fehler.Meldung(0, , ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Gives each button a tooltip and a caption from Bezeichnung, then unchecks it. The number
    ''' shown and the array index both come from TabIndex. On pnlWahlen with Erweiterung 1, TabIndex
    ''' 2 shows "Wahl 3" because + binds tighter than &amp;, and the caption is read from
    ''' Bezeichnung(2).
    ''' </summary>
    Public Sub SetToolTip(ByVal Bezeichnung() As String, ByVal Erweiterung As Integer)
        Dim Tabindex As Integer
        Try
            For Each Wahl As Control In pnlWahlen.Controls
                If TypeOf Wahl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                    Tabindex = MyAnwahl.TabIndex
                    ' The page-switch button keeps its caption and gets no tooltip.
                    If MyAnwahl.State <> 4 Then
                        ' Tooltips are set only for the two country codes tested; any other code
                        ' leaves the tooltips as they were.
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(MyAnwahl, "Wahl " & Tabindex + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(MyAnwahl, "Selection " & Tabindex + Erweiterung)
                        End If
                        ' A null entry clears the caption. An index past the end of the array
                        ' throws, so the Catch ends the method and later buttons are left
                        ' untouched.
                        If Not IsNothing(Bezeichnung(Tabindex + Erweiterung - 1)) Then
                            MyAnwahl.Anwahltext = Bezeichnung(Tabindex + Erweiterung - 1)
                        Else
                            MyAnwahl.Anwahltext = String.Empty
                        End If
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Displaytext für Wahl " & Tabindex + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Display text for selection " & Tabindex + Erweiterung)
                        End If
                    End If
                    MyAnwahl.Checked = False
                End If
            Next
            ' The other two panels always use an offset of 1 because their TabIndex is already
            ' Wahlindex minus 1. Wahlindex 5 therefore shows "Wahl 5" and reads Bezeichnung(4).
            Erweiterung = 1
            For Each Wahl As Control In pnlZuwahlen.Controls
                If TypeOf Wahl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                    Tabindex = MyAnwahl.TabIndex
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl, "Wahl " & Tabindex + Erweiterung)
                    ElseIf CountryCode = "Englisch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl, "Selection " & Tabindex + Erweiterung)
                    End If
                    If Not IsNothing(Bezeichnung(Tabindex + Erweiterung - 1)) Then
                        MyAnwahl.Anwahltext = Bezeichnung(Tabindex + Erweiterung - 1)
                    Else
                        MyAnwahl.Anwahltext = String.Empty
                    End If
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Displaytext für Wahl " & Tabindex + Erweiterung)
                    ElseIf CountryCode = "Englisch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Display text for selection " & Tabindex + Erweiterung)
                    End If
                    MyAnwahl.Checked = False
                End If
            Next
            ' pnlEspresso is labelled the same way, also with an offset of 1.
            For Each Wahl As Control In pnlEspresso.Controls
                If TypeOf Wahl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                    Tabindex = MyAnwahl.TabIndex
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl, "Wahl " & Tabindex + Erweiterung)
                    ElseIf CountryCode = "Englisch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl, "Selection " & Tabindex + Erweiterung)
                    End If
                    If Not IsNothing(Bezeichnung(Tabindex + Erweiterung - 1)) Then
                        MyAnwahl.Anwahltext = Bezeichnung(Tabindex + Erweiterung - 1)
                    Else
                        MyAnwahl.Anwahltext = String.Empty
                    End If
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Displaytext für Wahl " & Tabindex + Erweiterung)
                    ElseIf CountryCode = "Englisch" Then
                        ToolTipInfo.SetToolTip(MyAnwahl.txtAnwahl, "Display text for selection " & Tabindex + Erweiterung)
                    End If
                    MyAnwahl.Checked = False
                End If
            Next
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, , ex.Message, ex.StackTrace)
        End Try
    End Sub
    Property Wahltext() As newWahltexte
        Get
            Return _Wahltexte
        End Get
        Set(ByVal Value As newWahltexte)
            ' Only buttons on pnlWahlen are updated, each from Wahl(TabIndex); the page-switch button
            ' in State 4 is skipped. Wahl must hold that index for every other button there, and no
            ' exception is caught here.
            _Wahltexte = Value
            For Each Ctrl As Control In pnlWahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    If MyAnwahl.State <> 4 Then MyAnwahl.Anwahltext = _Wahltexte.Wahl(MyAnwahl.TabIndex)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Stores the value and pushes it to every button on all three panels, except the page-switch
    ''' button on pnlWahlen. That button must keep State 4 so the other members can still recognise
    ''' it.
    ''' </summary>
    Property State() As Byte
        Get
            Return _State
        End Get
        Set(ByVal Value As Byte)
            _State = Value
            For Each Ctrl As Control In pnlWahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    If MyAnwahl.State <> 4 Then
                        MyAnwahl.State = _State
                    End If
                End If
            Next
            For Each Ctrl As Control In pnlZuwahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.State = _State
                End If
            Next
            For Each Ctrl As Control In pnlEspresso.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.State = _State
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Copies currency, decimal places and increment into every button's price display on all three
    ''' panels, including the page-switch button.
    ''' </summary>
    Property Preiswerte() As PreisDaten
        Get
            Return _Preiswerte
        End Get
        Set(ByVal Value As PreisDaten)
            _Preiswerte = Value
            For Each Ctrl As Object In pnlWahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Preisanzeige1.Währung = _Preiswerte.Währung
                    ' Reading Preiswerte here returns the _Preiswerte stored just above.
                    MyAnwahl.Preisanzeige1.DecimalPlaces = Preiswerte.DecimalPlaces
                    MyAnwahl.Preisanzeige1.Increment = Preiswerte.Increment
                End If
            Next
            For Each Ctrl As Object In pnlZuwahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Preisanzeige1.Währung = _Preiswerte.Währung
                    MyAnwahl.Preisanzeige1.DecimalPlaces = Preiswerte.DecimalPlaces
                    MyAnwahl.Preisanzeige1.Increment = Preiswerte.Increment
                End If
            Next
            For Each Ctrl As Object In pnlEspresso.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Preisanzeige1.Währung = _Preiswerte.Währung
                    MyAnwahl.Preisanzeige1.DecimalPlaces = Preiswerte.DecimalPlaces
                    MyAnwahl.Preisanzeige1.Increment = Preiswerte.Increment
                End If
            Next

        End Set
    End Property
    ''' <summary>
    ''' Unchecks every button on all three panels, including the page-switch button. It raises no
    ''' event itself; optWahlen_Click raises SetReset after calling it.
    ''' </summary>
    Public Sub Reset()
        Try
            For Each Ctrl As Control In pnlWahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Checked = False
                End If
            Next
            For Each Ctrl As Control In pnlZuwahlen.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Checked = False
                End If
            Next
            For Each Ctrl As Control In pnlEspresso.Controls
                If TypeOf Ctrl Is AnwahlTouch Then
                    Dim MyAnwahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                    MyAnwahl.Checked = False
                End If
            Next
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one value in a two-level INI format. A line "&lt;[header]&gt;" opens a block, a
    ''' line starting with "[[" closes it, and inside the block "[section]" lines open sections of
    ''' key=value pairs. Lines starting with ";" are skipped, and the first matching key wins. A
    ''' missing file, block, section or key gives an empty string.
    ''' </summary>
    Private Function ReadIniFileString(ByVal IniFile As String, ByVal Header As String, ByVal Section As String, ByVal Schlüssel As String) As String
        Dim sr As IO.StreamReader
        Dim line, ini As String
        Dim inBlock As Boolean
        Dim Bereich As Boolean
        Dim Pos As Integer
        Dim Key As String
        Try
            ini = String.Empty
            Bereich = False
            inBlock = False
            If IO.File.Exists(IniFile) Then
                sr = New IO.StreamReader(IniFile, System.Text.Encoding.Default)
                Do While sr.Peek <> -1
                    ' Lowercasing the whole line makes header, section and key matching
                    ' case-insensitive. It also means every value returned is lowercase.
                    line = sr.ReadLine.ToLower
                    If Not line.StartsWith(";") Then
                        If line.StartsWith("[[") Then inBlock = False
                        If Trim(line) = "<[" & Header.ToLower & "]>" Then inBlock = True
                        If inBlock Then
                            ' Any line starting with "[" ends the current section, and the next
                            ' test decides whether that line opens the wanted one. Only the line's
                            ' first character counts for ending a section, but the section name is
                            ' matched after trimming.
                            If line.StartsWith("[") Then
                                Bereich = False
                            End If
                            If Trim(line) = "[" & Section.ToLower & "]" Then Bereich = True
                            If Bereich Then
                                If line.IndexOf("=") <> -1 Then
                                    Pos = line.IndexOf("=")
                                    ' The key is the text before the first "=" and is not trimmed.
                                    ' So "x=5" matches key x but "x = 5" does not; the value after
                                    ' the "=" is trimmed.
                                    Key = line.Substring(0, Pos).ToLower
                                    If String.Compare(Key.ToLower, Schlüssel.ToLower) = 0 Then
                                        ini = line.Substring(Pos + 1).Trim.ToLower
                                        Exit Do
                                    End If
                                End If
                            End If
                        End If
                    End If
                Loop
                sr.Close()
            End If
            ReadIniFileString = ini
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "ReadIniFileString", ex.Message, ex.StackTrace)
            ' On a read error the error is reported and an empty string is returned, which callers
            ' treat like a missing key.
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' A missing or non-numeric value gives 0. A value that IsNumeric accepts but Convert.ToInt64
    ''' cannot parse, such as "12.5", or one outside the Integer range, throws; the error is
    ''' reported and 0 is returned.
    ''' </summary>
    Private Function ReadIniFileInteger(ByVal IniFile As String, ByVal Header As String, ByVal Section As String, ByVal Schlüssel As String) As Integer
        Try
            Dim result As String = ReadIniFileString(IniFile, Header, Section, Schlüssel)
            If IsNumeric(result) Then
                Return CInt(Convert.ToInt64(result))
            Else
                Return 0
            End If
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "ReadIniFileString", ex.Message, ex.StackTrace)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Only the text "true" gives True. Because values are lowercased, "True" or "TRUE" in the file
    ''' also count; anything else, including a missing key, gives False.
    ''' </summary>
    Private Function ReadIniFileBolean(ByVal IniFile As String, ByVal Header As String, ByVal Section As String, ByVal Schlüssel As String) As Boolean
        Try
            Dim result As String = ReadIniFileString(IniFile, Header, Section, Schlüssel)
            If result = "true" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "ReadIniFileString", ex.Message, ex.StackTrace)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Expects "r,g,b"; for example "255,128,0" gives that color with full alpha. An empty or
    ''' missing value gives Yellow. Fewer than three parts, non-numbers or parts outside 0 to 255
    ''' throw, and the error is reported with Black returned.
    ''' </summary>
    Public Function ReadIniFileColor(ByVal IniFile As String, ByVal Header As String, ByVal Section As String, ByVal Schlüssel As String) As Color
        Try
            Dim result As String = ReadIniFileString(IniFile, Header, Section, Schlüssel)
            If result <> String.Empty Then
                Dim Col As String() = Split(result, ",")
                Dim R, G, B As Integer
                R = Convert.ToInt16(Col(0))
                G = Convert.ToInt16(Col(1))
                B = Convert.ToInt16(Col(2))
                ReadIniFileColor = Color.FromArgb(R, G, B)
            Else
                ReadIniFileColor = Color.Yellow
            End If
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "ReadIniFileColor", ex.Message, ex.StackTrace)
            Return Color.Black
        End Try
    End Function
    ''' <summary>
    ''' Uses the same block rules as ReadIniFileString but only tests whether a "[section]" line
    ''' appears inside the header block. A section with no keys still counts, and a missing file
    ''' gives False.
    ''' </summary>
    Public Function isIniKeyAvailable(ByVal IniFile As String, ByVal Header As String, ByVal Section As String) As Boolean
        Dim sr As System.IO.StreamReader
        Dim EinstellungOk As Boolean
        Dim line As String
        Dim inBlock As Boolean
        Try
            EinstellungOk = False
            inBlock = False
            If System.IO.File.Exists(IniFile) Then
                sr = New System.IO.StreamReader(IniFile, System.Text.Encoding.Default)
                Do While sr.Peek <> -1
                    line = sr.ReadLine.ToLower
                    If Not line.StartsWith(";") Then
                        If line.StartsWith("[[") Then inBlock = False
                        If Trim(line) = "<[" & Header.ToLower & "]>" Then inBlock = True
                        If inBlock Then
                            If line.StartsWith("[") Then
                                EinstellungOk = False
                            End If
                            If Trim(line) = "[" & Section.ToLower & "]" Then
                                EinstellungOk = True
                                Exit Do
                            End If
                        End If
                    End If
                Loop
                sr.Close()
            End If
            isIniKeyAvailable = EinstellungOk
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "ReadIniFileString", ex.Message, ex.StackTrace)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Makes each panel's buttons act as a radio group: every other button there is unchecked, then
    ''' AnwahlClick is raised. Buttons are compared by TabIndex through late binding on sender, so
    ''' two buttons with the same TabIndex stay checked together.
    ''' </summary>
    Private Sub setAnwahlClick(ByVal sender As Object)
        Try
            ' For MT_HPE the panel is chosen by the checked option button. If neither Wahlen nor
            ' Zuwahlen is checked, pnlEspresso is used.
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                If optWahlen.Checked Then
                    For Each Wahl As Control In pnlWahlen.Controls
                        If TypeOf Wahl Is AnwahlTouch Then
                            Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                            If MyAnwahl.TabIndex <> sender.tabindex Then
                                MyAnwahl.Checked = False
                            End If
                        End If
                    Next
                ElseIf optZuwahlen.Checked Then
                    For Each Wahl As Control In pnlZuwahlen.Controls
                        If TypeOf Wahl Is AnwahlTouch Then
                            Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                            If MyAnwahl.TabIndex <> sender.tabindex Then
                                MyAnwahl.Checked = False
                            End If
                        End If
                    Next
                Else

                    For Each Wahl As Control In pnlEspresso.Controls
                        If TypeOf Wahl Is AnwahlTouch Then
                            Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                            If MyAnwahl.TabIndex <> sender.tabindex Then
                                MyAnwahl.Checked = False
                            End If
                        End If
                    Next
                End If
            Else
                ' Other types have only pnlWahlen, and the page-switch button is never unchecked
                ' here.
                For Each Wahl As Control In pnlWahlen.Controls
                    If TypeOf Wahl Is AnwahlTouch Then
                        Dim MyAnwahl As AnwahlTouch = CType(Wahl, AnwahlTouch)
                        If MyAnwahl.State <> 4 Then
                            If MyAnwahl.TabIndex <> sender.tabindex Then
                                MyAnwahl.Checked = False
                            End If
                        End If
                    End If
                Next
            End If
            ' Raised after the unchecking, so subscribers see the final selection.
            RaiseEvent AnwahlClick(sender)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "setAnwahlClick", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' This handler and the four after it only re-raise the child's event with the child as sender.
    ''' An exception thrown by a subscriber is caught and reported here instead of reaching the
    ''' child.
    ''' </summary>
    Private Sub SetPreisChange(ByVal sender As Object)
        Try
            RaiseEvent PreisChange(sender)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub SetPreisLeave(ByVal sender As Object)
        Try
            RaiseEvent PreisLeave(sender)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub SetEinstellungChange(ByVal sender As Object, ByVal State As Byte)
        Try
            RaiseEvent WahleinstellungChange(sender, State)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetEinstellungChange", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub SetTextChange(ByVal sender As Object)
        Try
            RaiseEvent TextChange(sender)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetTextChange", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub SetTextLeave(ByVal sender As Object)
        Try
            RaiseEvent TextLeave(sender)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetTextLeave", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Switches between the two pages of pnlWahlen by sliding the whole panel by 480*Faktor pixels.
    ''' With Faktor 0.75 the first click moves it 360 to the left and the next click moves it 360
    ''' back. The four special buttons are children of the panel and are moved the opposite way, so
    ''' they stay where they were on screen while the selection buttons scroll.
    ''' </summary>
    Private Sub SetWeitere()
        Try
            Dim Versatz As Integer
            boolWeitereClick = Not boolWeitereClick
            Versatz = CInt((480 * Faktor))
            If boolWeitereClick Then Versatz = -1 * Versatz
            pnlWahlen.Location = New Point(pnlWahlen.Location.X + Versatz, pnlWahlen.Location.Y)
            ' These lines expect newZuckerstep, newWeiserstep, Weitere and newEigeneTasse to have
            ' been created by Load.
            newZuckerstep.Location = New Point(newZuckerstep.Location.X - Versatz, newZuckerstep.Location.Y)
            newWeiserstep.Location = New Point(newWeiserstep.Location.X - Versatz, newWeiserstep.Location.Y)
            Weitere.Location = New Point(Weitere.Location.X - Versatz, Weitere.Location.Y)
            newEigeneTasse.Location = New Point(newEigeneTasse.Location.X - Versatz, newEigeneTasse.Location.Y)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetWeitere", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the three option buttons. It shows only the panel whose option is checked, then
    ''' clears every selection and raises SetReset.
    ''' </summary>
    Private Sub optWahlen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optZuwahlen.Click, optWahlen.Click, optEspresso.Click
        Try
            If optWahlen.Checked Then
                pnlWahlen.Visible = True
                pnlZuwahlen.Visible = False
                pnlEspresso.Visible = False
            ElseIf optZuwahlen.Checked Then
                pnlWahlen.Visible = False
                pnlZuwahlen.Visible = True
                pnlEspresso.Visible = False
            ElseIf optEspresso.Checked Then
                pnlWahlen.Visible = False
                pnlZuwahlen.Visible = False
                pnlEspresso.Visible = True
            End If
            Call Reset()
            RaiseEvent SetReset()
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetTextLeave", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Runs an editor session synchronously on the UI thread: get the data string, start the pipe
    ''' thread, launch the editor, then block until it exits.
    ''' </summary>
    Private Sub cmdSieDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSieDesigner.Click
        Try
            ' The button is disabled and repainted first because the UI thread then blocks in
            ' WaitForExit and cannot repaint until the editor exits.
            cmdSieDesigner.Enabled = False
            Me.Refresh()
            ' Only a ZuordnungHG parent supplies data; with any other parent WriteText keeps
            ' whatever it held before.
            If TypeOf Me.Parent Is ZuordnungHG Then
                Dim ParentForm As ZuordnungHG = CType(Me.Parent, ZuordnungHG)
                WriteText = ParentForm.GetDataString
            End If
            ' The pipe thread is started before the editor is launched, so its pipe can wait for
            ' the editor's connection. As a background thread it does not keep the process alive.
            Dim ts As New Threading.ThreadStart(AddressOf createPipeServer)
            Dim nt As New Threading.Thread(ts)
            nt.SetApartmentState(Threading.ApartmentState.STA)
            nt.Name = "PipeServer-Thread"
            nt.IsBackground = True
            nt.Start()
            Dim process As New Process
            process.StartInfo.FileName = PipeEmpfänger
            ' The INI path is wrapped in quotes so that a path containing spaces stays a single
            ' argument.
            process.StartInfo.Arguments = "Sielector """ & Pfad & """"
            ' If Start returns False there is no wait, and the cleanup below runs at once.
            If process.Start Then
                process.WaitForExit()
            End If
            ' A pipe thread still waiting a second after the editor exited got no second
            ' connection. Its pipe is taken from the field and closed, which ends the wait
            ' unreported and frees the pipe instance.
            If Not nt.Join(1000) AndAlso pipeServer IsNot Nothing Then
                Dim wartend As System.IO.Pipes.NamedPipeServerStream = pipeServer
                pipeServer = Nothing
                wartend.Dispose()
            End If
            cmdSieDesigner.Enabled = True
            Me.Refresh()
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "cmdSieDesigner", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Called on the pipe thread, so subscribers that touch controls have to marshal to the UI
    ''' thread themselves.
    ''' </summary>
    Private Sub SetText(ByVal text As String)
        Try
            RaiseEvent NewDataFromSieDesigner(text)
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(0, "SetText", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Serves one editor session on the named pipe. The first connection receives WriteText and is
    ''' then dropped. The second connection sends messages back, and each one is decoded and passed
    ''' to SetText until the client closes the pipe.
    ''' </summary>
    Public Sub createPipeServer()
        ' VB array bounds are upper indexes, so both buffers hold BufferSize + 1 elements, while
        ' each Read asks for only BufferSize bytes.
        Dim sbByte As Byte() = New Byte(BufferSize) {}
        Dim sbChar As Char() = New Char(BufferSize) {}
        Dim decoder As System.Text.Decoder = System.Text.Encoding.Default.GetDecoder()
        Dim iNumBytes As Integer = 0
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        Try
            ' Up to two server instances with this name may exist. Message mode lets
            ' IsMessageComplete mark where one editor message ends.
            pipeServer = New System.IO.Pipes.NamedPipeServerStream(pipeName, System.IO.Pipes.PipeDirection.InOut, _
               2, System.IO.Pipes.PipeTransmissionMode.Message, System.IO.Pipes.PipeOptions.Asynchronous)

            ' Wartet bis der Client geladen ist und eine Anfrage sendet
            pipeServer.WaitForConnection()
            ' The whole data string goes out before the first client is disconnected.
            pipeServer.Write(System.Text.Encoding.Default.GetBytes(WriteText), 0, WriteText.Length)
            pipeServer.Disconnect()
            ' Wartet bis Clients auf neuen Verbindungsanfragen hört
            pipeServer.WaitForConnection()
            Dim iNumChars As Integer
            Do
                sb.Length = 0
                ' Gathers one message: reads of up to 256 bytes are appended until the message is
                ' complete or Read returns 0 because the client closed.
                Do
                    iNumBytes = pipeServer.Read(sbByte, 0, BufferSize)
                    If iNumBytes > 0 Then
                        iNumChars = decoder.GetCharCount(sbByte, 0, iNumBytes)
                        ' A single decoder with flush False keeps a multibyte character intact
                        ' when it is split across two reads.
                        decoder.GetChars(sbByte, 0, iNumBytes, sbChar, _
                           0, False)
                        sb.Append(sbChar, 0, iNumChars)
                    End If

                Loop Until iNumBytes = 0 Or pipeServer.IsMessageComplete
                ' Reset discards any partial character left over from the finished message, so it
                ' cannot carry into the next one.
                decoder.Reset()
                ' A read of 0 bytes means the client closed. Any partial text is then dropped, and
                ' the outer loop ends.
                If iNumBytes > 0 Then
                    SetText(sb.ToString)
                End If
            Loop Until iNumBytes = 0
            pipeServer.Disconnect()
            pipeServer.Dispose()
        Catch ex As Exception
            ' A pipe taken away by the click handler is Nothing here, so the exception caused by
            ' ending its wait is not reported.
            If pipeServer IsNot Nothing Then Call FehlerMeldung.Fehler.Meldung(0, "createPipeServer", ex.Message, ex.StackTrace)
        Finally
            ' Disposing a stream a second time does nothing, so this line covers both the normal
            ' and the failed path.
            If pipeServer IsNot Nothing Then pipeServer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The shared ToolTip is disposed together with the control.
    ''' </summary>
    Private Sub Anwahl_Touch_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ToolTipInfo.Dispose()
    End Sub

End Class
