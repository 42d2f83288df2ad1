' Finds the HMI ini file that belongs to a program file and fills the selection display with the
' selection number, prices and product names assigned to the current selection. SearchForHmiIni
' chooses a default file name from MachTyp and WahlTyp. It then searches the folders around the
' given data path, falling back to that default under Base. DisplayanzeigeAutomat reads the
' current selection's shaft string from Schachtzuordnung, can remove shafts the machine does not
' accept, and writes two lines to the display control that matches MachTyp.
Imports System.IO
Imports FehlerMeldung

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    Public Function SearchForHmiIni(ByVal DataPfad As String) As String
        Try
            Dim Rueckgabe As String = String.Empty
            Dim DateiName As String = String.Empty
            ' MT_SiCu has no HMI ini file, so the search is skipped and an empty string is
            ' returned.
            If MachTyp = MACHTYPE_DEF.MT_SiCu Then Return Rueckgabe
            ' MT_HPE and the final Else only set the default name and fall through to the folder
            ' search; MT_CVS_TS01 returns right away and never looks at DataPfad.
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                DateiName = "HMILantarioHG_Pia.ini"
            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                'Für ein Projekt wurden Automaten der Bauart MT_CVS mit einem Touchscreen geliefert
                If WahlTyp = Wahl_Typen.Touch_4x4 Then
                    DateiName = "HMILantarioHG_Cvs_TS01_4x4.ini"
                Else
                    DateiName = "HMILantarioHG_Cvs_TS01_3x3.ini"
                End If
                ' Base is joined to the file name without a separator, so it must already end with
                ' one.
                If File.Exists(Base & DateiName) Then
                    Rueckgabe = Base & DateiName
                End If
                Return Rueckgabe
            Else
                DateiName = "HMILantarioHG_Cvs.ini"
            End If

            ' In VB a string compared with Nothing is also equal for "", so an empty path takes
            ' this branch too.
            If DataPfad = Nothing Then
                If File.Exists(Base & DateiName) Then
                    Rueckgabe = Base & DateiName
                End If
                Return Rueckgabe
            End If

            ' The path is treated as a file, so its Directory is the folder holding it; Parent and
            ' Parent.Parent are checked for Nothing because a path near the drive root has none.
            Dim ActuellesVerzeichnis As New IO.FileInfo(DataPfad)
            If Not IsNothing(ActuellesVerzeichnis.Directory.Parent) Then
                If Not IsNothing(ActuellesVerzeichnis.Directory.Parent.Parent) Then

                    ' Wenn es ein PrgVerzeichnis ist, dann muss die HMI eine Nummer beinhalten
                    If ActuellesVerzeichnis.Directory.Name = "Out" And _
                        ActuellesVerzeichnis.Directory.Parent.Parent.Name = "HMI" Then
                        ' The HMI number is the file name up to the first "_", e.g. "12_Prog.dat"
                        ' gives "12"; a name without "_" is taken whole and usually fails
                        ' IsNumeric.
                        Dim strHmiNr() As String = ActuellesVerzeichnis.Name.Split("_"c)
                        Dim hmiNummer As String = strHmiNr(0)

                        ' Prüfen, ob HmiNummer numerisch ist.
                        If IsNumeric(hmiNummer) Then

                            ' Search order: HMILantarioHG_<nr>.ini in Out, then
                            ' <nr>_HMILantarioHG.ini, then Upload\HMI\HMILantarioHG.ini under the
                            ' HMI folder, then the default file in Base.
                            If File.Exists(ActuellesVerzeichnis.Directory.FullName _
                                & "\HMILantarioHG_" & hmiNummer & ".ini") Then
                                ' Example: for a file in …\HMI\A\Out, the first candidate is
                                ' …\HMI\A\Out\HMILantarioHG_12.ini, and the Upload candidate lies
                                ' under …\HMI.
                                Rueckgabe = ActuellesVerzeichnis.Directory.FullName & "\HMILantarioHG_" & hmiNummer & ".ini"
                            Else
                                If File.Exists(ActuellesVerzeichnis.Directory.FullName _
                                    & "\" & hmiNummer & "_HMILantarioHG.ini") Then
                                    Rueckgabe = ActuellesVerzeichnis.Directory.FullName _
                                        & "\" & hmiNummer & "_HMILantarioHG.ini"

                                Else
                                    If File.Exists(ActuellesVerzeichnis.Directory.Parent.Parent.FullName _
                                        & "\Upload\HMI\HMILantarioHG.ini") Then
                                        Rueckgabe = ActuellesVerzeichnis.Directory.Parent.Parent.FullName _
                                             & "\Upload\HMI\HMILantarioHG.ini"
                                    Else
                                        If File.Exists(Base & DateiName) Then
                                            Rueckgabe = Base & DateiName
                                        End If
                                    End If
                                End If
                            End If
                            ' Der Name der Hmi-Ini lässt sich nicht ermitteln
                        Else
                            ' Without a number, the first file that GetFiles lists for the pattern
                            ' is used, so with several matches the choice depends on that listing
                            ' order.
                            Dim arrStrFiles() As String = Directory.GetFiles(ActuellesVerzeichnis.Directory.FullName, "*HMILantarioHG*.ini")
                            If arrStrFiles.Length <> 0 Then
                                Rueckgabe = arrStrFiles(0)
                            Else
                                If File.Exists(ActuellesVerzeichnis.Directory.Parent.Parent.FullName _
                                    & "\Upload\HMI\HMILantarioHG.ini") Then
                                    Rueckgabe = ActuellesVerzeichnis.Directory.Parent.Parent.FullName _
                                         & "\Upload\HMI\HMILantarioHG.ini"
                                Else
                                    If File.Exists(Base & DateiName) Then
                                        Rueckgabe = Base & DateiName
                                    End If
                                End If
                            End If
                        End If

                        ' If no candidate was found, Rueckgabe is empty, File.Exists fails, and
                        ' control reaches the empty return at the end.
                        If File.Exists(Rueckgabe) Then Return Rueckgabe
                    Else
                        ' Outside the Out/HMI layout, any ini file with "HMI" in its name in the
                        ' data folder is accepted, and the Base default is not tried.
                        Dim arrStrFiles() As String = Directory.GetFiles(ActuellesVerzeichnis.Directory.FullName, "*HMI*.ini")
                        If arrStrFiles.Length <> 0 Then
                            Rueckgabe = arrStrFiles(0)
                            Return Rueckgabe
                        End If
                    End If ' ENDE wenn es ein PrgVerzeichnis ist
                Else
                    Dim arrStrFiles() As String = Directory.GetFiles(ActuellesVerzeichnis.Directory.FullName, "*HMI*.ini")
                    If arrStrFiles.Length <> 0 Then
                        Rueckgabe = arrStrFiles(0)
                        Return Rueckgabe
                    End If
                End If
            Else
                Dim arrStrFiles() As String = Directory.GetFiles(ActuellesVerzeichnis.Directory.FullName, "*HMI*.ini")
                If arrStrFiles.Length <> 0 Then
                    Rueckgabe = arrStrFiles(0)
                    Return Rueckgabe
                End If
            End If

            ' Reached when none of the searched locations gave a file.
            Return String.Empty
        Catch ex As Exception
            ' Errors such as an invalid path or a missing folder for GetFiles are reported as a
            ' warning and turn into an empty result.
            Fehler.Meldung(Fehler.Art.Warnung, "SearchForHmiIni", ex.Message, ex.StackTrace)
            Return String.Empty
        End Try
    End Function

    Public Sub DisplayanzeigeAutomat()
        Try
            ' In touch mode nothing is written here.
            If Not boolMitTouch Then
                Dim hgNummer As Integer
                Dim strZ(1) As String
                Dim ProduktPreisAuswahl As String = String.Empty
                Dim ProduktHG_Name As String = String.Empty
                Dim Index As Integer
                ' The level from ErmittleEbene picks the offset into the price arrays: 0→0, 1→15,
                ' 2→32 (Wahl_32) or 30, 3→45; any other value keeps 0.
                Select Case ErmittleEbene()
                    Case 0
                        Index = 0
                    Case 1
                        Index = 15
                    Case 2
                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                            Index = 32
                        Else
                            Index = 30
                        End If
                    Case 3
                        Index = 45
                End Select

                Dim itemsfor As Integer
                ' The assignment is a chain of two-digit shaft numbers, e.g. "0305" holds shafts 3
                ' and 5, so it has two pairs.
                Dim ZuordZeichen As String = Schachtzuordnung(NewWahlindex(Wahlnummer))
                Dim AnzahlZeichenpaare As Integer = CInt(Len(ZuordZeichen) / 2)

                For itemsfor = 0 To AnzahlZeichenpaare - 1
                    ' "05" converts to 5, and "00" gives 0, which the next check skips.
                    hgNummer = Convert.ToInt16(ZuordZeichen.Substring(itemsfor * 2, 2))
                    If hgNummer > 0 Then
                        ' The dictionary keys have no leading zero, so pair "05" is looked up as
                        ' "5".
                        If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(hgNummer)) Then
                            ProduktHG_Name = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(hgNummer)).ProduktkurzbezeichnerDE
                            ' Names are joined with "+", e.g. two shafts give "NameA+NameB".
                            If ProduktPreisAuswahl = String.Empty Then
                                ProduktPreisAuswahl = ProduktHG_Name
                            Else
                                ProduktPreisAuswahl &= "+" & ProduktHG_Name
                            End If
                        Else
                            ' Shaft 89 is skipped without a prompt and does not appear in the
                            ' text.
                            If hgNummer <> 89 Then
                                If MsgBox("Schachtnummer " & hgNummer & " ist bei diesem Automaten nicht zulässig!" & vbNewLine & "Soll dieser Schacht entfernt werden?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' Formatting back to two digits, e.g. 7 → "07", makes the
                                    ' value match the pair stored in the assignment string.
                                    Dim ZuordBuchstaben As String = String.Format("{0:00}", hgNummer)
                                    ' The loop keeps walking the copy read into ZuordZeichen, so
                                    ' removing a shaft does not change the pairs still to be
                                    ' checked.
                                    Schachtzuordnung(NewWahlindex(Wahlnummer)) = EntferneSchacht(Schachtzuordnung(NewWahlindex(Wahlnummer)), ZuordBuchstaben)
                                    DataCompare(WahlZuSchacht(NewWahlindex(Wahlnummer)), VergleichSchacht(NewWahlindex(Wahlnummer)), Schachtzuordnung(NewWahlindex(Wahlnummer)))
                                End If
                            End If
                        End If
                    End If
                Next

                ' The price slot is the selection number plus the level offset, e.g. Wahlnummer 2
                ' on level 1 reads slot 17 and shows "18" in the first line; an empty price leaves
                ' the display unchanged.
                If StrPreis1(Wahlnummer + Index) <> Nothing Then
                    strZ(0) = String.Format("{0:00}", Int(Wahlnummer + Index + 1)) & ":€                              " & String.Format("{0,4:F}", StrPreis1(Wahlnummer + Index)) & "/" & String.Format("{0,4:F}", StrPreis2(Wahlnummer + Index))
                    strZ(1) = ProduktPreisAuswahl
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        ' Only MT_HPE, MT_SiCu, and MT_CIS/MT_CVS with Wahl_32 have a display; for
                        ' other types the lines are built but not shown.
                        Anwahl_Piacere1.txtDisplay.Lines = strZ
                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        Anwahl_SielCup1.txtDisplay.Lines = strZ
                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                        If WahlTyp = Wahl_Typen.Wahl_32 Then Anwahl_Sigusto32_1.txtDisplay.Lines = strZ
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any error while building the text is only reported as a warning.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

End Class
