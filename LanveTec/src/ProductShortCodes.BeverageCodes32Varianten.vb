' Per-machine lookup tables tie each drink program number to the short codes used on the motor
' control card, on the CAN bus and in the CIS occupancy query, plus a key in column 5. Each nested
' variant class builds two string matrices in its constructor: PZFeld for the hot programs and
' PZFeld_Kalt for the two cold-water programs, 43 and 44. Nothing is computed; a caller creates
' the variant object for the machine and then reads the rows. The variants share the six-column
' layout but not row order or numbering, and row 0 holds program 15, not program 0. A row index or
' a program number is therefore only meaningful within one class.
Partial Public Class HGPZKurzbezeichner
	
	Partial Public Class BeverageCodes32
		
		
		Partial Public Class Variante8501

			''' <summary>
			''' Fills a 39-row table for machine 650Y2; every cell of rows 0 to 38 is written. ReDim
			''' without Preserve allocates a fresh array, so whatever PZFeld or PZFeld_Kalt held
			''' before is replaced. Both arrays are set here, so neither is Nothing once New
			''' returns.
			''' </summary>
			Public Sub New()
				
				
				'Maschine 650Y2
				'PZFeld(,0) : Programmkennziffer
				'PZFeld(,1) : Kurzzeichen zum Anzeigen des Programms auf der Motorsteuerungskarte
				'PZFeld(,2) : Kurzzeichen welches im CAN-Bus übertragen und im Snack  die Meldungen des Programms anzeigt (evtl. zweite Zeile)
				'PZFeld(,3) : Kurzzeichen welches im CAN-Bus übertragen wird bei der CIS-Belegtabfrage
				'PZFeld(,4) : Kurzzeichen welches im Snack  der CIS-Belegtabfrage zugeordnet wird (z.B. Kaffe = Cappuccino)
				'PZFeld(,5) : Kurzbezeichnung für TBL bzw. SW (wenn dieses Feldvorhanden dann muss das entsprechende Feld im Datensatz
                'wie z.B. die Variable PZ dynamisch belegt werden --> siehe auch SUB PRUEF_CIS_PARAMETER)
				
				ReDim PZFeld(38, 5)
				
				'Feldinhalte von Hand eingefügt siehe nächste Zeilen
				
				PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
				' Rows come in pairs: the plain program, and one number higher its paired row,
				' whose codes end in g on the card and l on the bus (CA1g / CO1l). Both rows of a
				' pair share the CIS names and the column 5 key, here 13.
				PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
				' Column 5 does not grow with the row or the program number: CAF1 has 13, CAF2 has
				' 14 and CAF3 has 43.
				PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
				PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
				' Column 5 holds 43 here, the same text as the still-water program number in
				' PZFeld_Kalt column 0. The two columns mean different things, so a search must
				' test the right column, or CAF3 and still water would be confused.
				PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAF3" : PZFeld(4, 2) = "COF3" : PZFeld(4, 3) = "Kaffee" : PZFeld(4, 4) = "Kaffee" : PZFeld(4, 5) = "43"
				PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CA3g" : PZFeld(5, 2) = "CO3l" : PZFeld(5, 3) = "Kaffee" : PZFeld(5, 4) = "Kaffee" : PZFeld(5, 5) = "43"
				' ESP exists only in this variant; Variante8502 has no ESP rows, so its programs
				' from Esp.Choc up to ChocoMilk are numbered two lower than here.
				PZFeld(6, 0) = "21" : PZFeld(6, 1) = "ESP" : PZFeld(6, 2) = "ESP" : PZFeld(6, 3) = "Espresso" : PZFeld(6, 4) = "Espresso" : PZFeld(6, 5) = "37"
				PZFeld(7, 0) = "22" : PZFeld(7, 1) = "ESPg" : PZFeld(7, 2) = "ESPl" : PZFeld(7, 3) = "Espresso" : PZFeld(7, 4) = "Espresso" : PZFeld(7, 5) = "37"
				' Columns 1 and 2 differ wherever card and bus use different spellings: ESCO on
				' the card, EXCO on the bus. Columns 3 and 4 carry the longer name Esp.Choc for
				' the CIS query.
				PZFeld(8, 0) = "23" : PZFeld(8, 1) = "ESCO" : PZFeld(8, 2) = "EXCO" : PZFeld(8, 3) = "Esp.Choc" : PZFeld(8, 4) = "Esp.Choc" : PZFeld(8, 5) = "39"
				PZFeld(9, 0) = "24" : PZFeld(9, 1) = "ESCg" : PZFeld(9, 2) = "EXCl" : PZFeld(9, 3) = "Esp.Choc" : PZFeld(9, 4) = "Esp.Choc" : PZFeld(9, 5) = "39"
				PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAL" : PZFeld(10, 2) = "CAL" : PZFeld(10, 3) = "Cafe au l." : PZFeld(10, 4) = "Cafe au l." : PZFeld(10, 5) = "21"
				PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CALg" : PZFeld(11, 2) = "CALl" : PZFeld(11, 3) = "Cafe au l." : PZFeld(11, 4) = "Cafe au l." : PZFeld(11, 5) = "21"
				' Three Cappuccino strengths (programs 27, 29 and 31) and their paired rows all
				' carry the same CIS name and key 20, so columns 3 to 5 alone cannot tell these
				' six rows apart.
				PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAP1" : PZFeld(12, 2) = "CAP1" : PZFeld(12, 3) = "Cappuccino" : PZFeld(12, 4) = "Cappuccino" : PZFeld(12, 5) = "20"
				PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CP1g" : PZFeld(13, 2) = "CP1l" : PZFeld(13, 3) = "Cappuccino" : PZFeld(13, 4) = "Cappuccino" : PZFeld(13, 5) = "20"
				PZFeld(14, 0) = "29" : PZFeld(14, 1) = "CAP2" : PZFeld(14, 2) = "CAP2" : PZFeld(14, 3) = "Cappuccino" : PZFeld(14, 4) = "Cappuccino" : PZFeld(14, 5) = "20"
				PZFeld(15, 0) = "30" : PZFeld(15, 1) = "CP2g" : PZFeld(15, 2) = "CP2l" : PZFeld(15, 3) = "Cappuccino" : PZFeld(15, 4) = "Cappuccino" : PZFeld(15, 5) = "20"
				PZFeld(16, 0) = "31" : PZFeld(16, 1) = "CAP3" : PZFeld(16, 2) = "CAP3" : PZFeld(16, 3) = "Cappuccino" : PZFeld(16, 4) = "Cappuccino" : PZFeld(16, 5) = "20"
				PZFeld(17, 0) = "32" : PZFeld(17, 1) = "CP3g" : PZFeld(17, 2) = "CP3l" : PZFeld(17, 3) = "Cappuccino" : PZFeld(17, 4) = "Cappuccino" : PZFeld(17, 5) = "20"
				' CHOC keeps one code for card and bus, while its paired row still switches g to l
				' like the other pairs.
				PZFeld(18, 0) = "33" : PZFeld(18, 1) = "CHOC" : PZFeld(18, 2) = "CHOC" : PZFeld(18, 3) = "Schokolade" : PZFeld(18, 4) = "Schokolade" : PZFeld(18, 5) = "15"
				PZFeld(19, 0) = "34" : PZFeld(19, 1) = "CHOg" : PZFeld(19, 2) = "CHOl" : PZFeld(19, 3) = "Schokolade" : PZFeld(19, 4) = "Schokolade" : PZFeld(19, 5) = "15"
				PZFeld(20, 0) = "35" : PZFeld(20, 1) = "COM" : PZFeld(20, 2) = "COM" : PZFeld(20, 3) = "ChocoMilk" : PZFeld(20, 4) = "ChocoMilk" : PZFeld(20, 5) = "38"
				PZFeld(21, 0) = "36" : PZFeld(21, 1) = "COMg" : PZFeld(21, 2) = "COMl" : PZFeld(21, 3) = "ChocoMilk" : PZFeld(21, 4) = "ChocoMilk" : PZFeld(21, 5) = "38"
				' From program 37 (CSP1) onward the numbers are the same as in Variante8502, so
				' rows from here to the end line up by number between the two classes, although
				' their indices differ by two.
				PZFeld(22, 0) = "37" : PZFeld(22, 1) = "CSP1" : PZFeld(22, 2) = "CSP1" : PZFeld(22, 3) = "Cap.Spez." : PZFeld(22, 4) = "Cap.Spez." : PZFeld(22, 5) = "30"
				PZFeld(23, 0) = "38" : PZFeld(23, 1) = "CS1g" : PZFeld(23, 2) = "CS1l" : PZFeld(23, 3) = "Cap.Spez." : PZFeld(23, 4) = "Cap.Spez." : PZFeld(23, 5) = "30"
				' Card code TEE1 and bus code TEA1 differ, as do BOU and SOUP two rows below.
				PZFeld(24, 0) = "39" : PZFeld(24, 1) = "TEE1" : PZFeld(24, 2) = "TEA1" : PZFeld(24, 3) = "Tee" : PZFeld(24, 4) = "Tee" : PZFeld(24, 5) = "31"
				PZFeld(25, 0) = "40" : PZFeld(25, 1) = "TE1g" : PZFeld(25, 2) = "TE1l" : PZFeld(25, 3) = "Tee" : PZFeld(25, 4) = "Tee" : PZFeld(25, 5) = "31"
				PZFeld(26, 0) = "41" : PZFeld(26, 1) = "BOU" : PZFeld(26, 2) = "SOUP" : PZFeld(26, 3) = "Suppe" : PZFeld(26, 4) = "Suppe" : PZFeld(26, 5) = "16"
				PZFeld(27, 0) = "42" : PZFeld(27, 1) = "BOUg" : PZFeld(27, 2) = "SOUl" : PZFeld(27, 3) = "Suppe" : PZFeld(27, 4) = "Suppe" : PZFeld(27, 5) = "16"
				' The numbering jumps from 42 to 46: 43 and 44 are in PZFeld_Kalt, and 45 and 48
				' appear in no table of this class, so a search for them finds nothing in either
				' array.
				PZFeld(28, 0) = "46" : PZFeld(28, 1) = "HW" : PZFeld(28, 2) = "HW" : PZFeld(28, 3) = "H.-Wasser" : PZFeld(28, 4) = "H.-Wasser" : PZFeld(28, 5) = "17"
				' BECHER (program 47) has no paired row. The next row, 49, is the paired hot-water
				' row for program 46, so a pair is not always two neighbouring numbers.
				PZFeld(29, 0) = "47" : PZFeld(29, 1) = "BE" : PZFeld(29, 2) = "GOB" : PZFeld(29, 3) = "BECHER" : PZFeld(29, 4) = "BECHER" : PZFeld(29, 5) = "18"
				PZFeld(30, 0) = "49" : PZFeld(30, 1) = "HWg" : PZFeld(30, 2) = "HWl" : PZFeld(30, 3) = "H.-Wasser" : PZFeld(30, 4) = "H.-Wasser" : PZFeld(30, 5) = "17"
				PZFeld(31, 0) = "50" : PZFeld(31, 1) = "MAC2" : PZFeld(31, 2) = "MAC2" : PZFeld(31, 3) = "Macchiato" : PZFeld(31, 4) = "Macchiato" : PZFeld(31, 5) = "25"
				PZFeld(32, 0) = "51" : PZFeld(32, 1) = "MC2g" : PZFeld(32, 2) = "MC2l" : PZFeld(32, 3) = "Macchiato" : PZFeld(32, 4) = "Macchiato" : PZFeld(32, 5) = "25"
				' ESM2 on the card becomes ESMA on the bus, but its paired row still follows the
				' g/l pattern (EM2g / EM2l).
				PZFeld(33, 0) = "52" : PZFeld(33, 1) = "ESM2" : PZFeld(33, 2) = "ESMA" : PZFeld(33, 3) = "Esp.Macch." : PZFeld(33, 4) = "Esp.Macch." : PZFeld(33, 5) = "19"
				PZFeld(34, 0) = "53" : PZFeld(34, 1) = "EM2g" : PZFeld(34, 2) = "EM2l" : PZFeld(34, 3) = "Esp.Macch." : PZFeld(34, 4) = "Esp.Macch." : PZFeld(34, 5) = "19"
				PZFeld(35, 0) = "54" : PZFeld(35, 1) = "MEL1" : PZFeld(35, 2) = "MEL1" : PZFeld(35, 3) = "Melange" : PZFeld(35, 4) = "Melange" : PZFeld(35, 5) = "24"
				PZFeld(36, 0) = "55" : PZFeld(36, 1) = "ML1g" : PZFeld(36, 2) = "ML1l" : PZFeld(36, 3) = "Melange" : PZFeld(36, 4) = "Melange" : PZFeld(36, 5) = "24"
				' MOC and MOCg reuse the Melange name and key 24 of rows 35 and 36, so in columns
				' 3 to 5 they read exactly like MEL1; only columns 0 to 2 set them apart.
				PZFeld(37, 0) = "56" : PZFeld(37, 1) = "MOC" : PZFeld(37, 2) = "MOC" : PZFeld(37, 3) = "Melange" : PZFeld(37, 4) = "Melange" : PZFeld(37, 5) = "24"
				PZFeld(38, 0) = "57" : PZFeld(38, 1) = "MOCg" : PZFeld(38, 2) = "MOCl" : PZFeld(38, 3) = "Melange" : PZFeld(38, 4) = "Melange" : PZFeld(38, 5) = "24"
				
				' The upper bounds (1, 5) give exactly two rows with the same six columns as
				' PZFeld; cold programs never appear in PZFeld.
				ReDim PZFeld_Kalt(1, 5)

				' Still water is program 43 with key 23; both cold rows use the same text for the
				' card and the bus.
				PZFeld_Kalt(0, 0) = "43" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
				' Carbonated water, program 44, has key 50, the highest column 5 value in any
				' table here.
				PZFeld_Kalt(1, 0) = "44" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
				
			End Sub
		End Class
		
    'ACHTUNG Die Ausprägung 7801 Variante2Motoren_1SSS_ESPR_KFLN_OHNE_PULV_BS
    ' wurde abgekündigt geloescht und durch Ausprägung 8601 Variante2Motoren_1SSS_ESPR_KFLN_OHNE_PULV_BS ersetzt

    Public Class Variante8502

      ''' <summary>
      ''' Row-per-program table; it is Nothing until New fills it, and as a public field any caller
      ''' can replace or change it afterwards.
      ''' </summary>
      Public PZFeld(,) As String
      ''' <summary>
      ''' Cold-water rows, kept apart from PZFeld but with the same six columns.
      ''' </summary>
      Public PZFeld_Kalt(,) As String
			
      ''' <summary>
      ''' Builds a 37-row table for machine 650X2. Its programs run from 15 to 34, skip 35 and 36,
      ''' and from 37 on match Variante8501 in every column; the ESP rows of that class are absent.
      ''' </summary>
      Public Sub New()
        'Maschine 650X2 
        'PZFeld(,0) : Programmkennziffer
        'PZFeld(,1) : Kurzzeichen zum Anzeigen des Programms auf der Motorsteuerungskarte
        'PZFeld(,2) : Kurzzeichen welches im CAN-Bus übertragen und im Snack  die Meldungen des Programms anzeigt (evtl. zweite Zeile)
        'PZFeld(,3) : Kurzzeichen welches im CAN-Bus übertragen wird bei der CIS-Belegtabfrage
        'PZFeld(,4) : Kurzzeichen welches im Snack  der CIS-Belegtabfrage zugeordnet wird (z.B. Kaffe = Cappuccino)
        'PZFeld(,5) : Kurzzeichen welches im Snack des TBL bzw SW des Kaffeeautomaten zugeordnet wird (siehe Funktion
        ' PRUEF_CIS_PARAMETER)

        ReDim PZFeld(36, 5)

        ' Programs 15 to 20 and their keys are identical to rows 0 to 5 of Variante8501.
        PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
        PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
        PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
        PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
        PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAF3" : PZFeld(4, 2) = "COF3" : PZFeld(4, 3) = "Kaffee" : PZFeld(4, 4) = "Kaffee" : PZFeld(4, 5) = "43"
        PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CA3g" : PZFeld(5, 2) = "CO3l" : PZFeld(5, 3) = "Kaffee" : PZFeld(5, 4) = "Kaffee" : PZFeld(5, 5) = "43"
        ' The same program number can name another drink in another variant: 21 is ESCO here and
        ' ESP in Variante8501. The table key in column 5 goes with the drink (ESCO 39, CAL 21), not
        ' with the row position, so keys must not be copied across classes by row.
        PZFeld(6, 0) = "21" : PZFeld(6, 1) = "ESCO" : PZFeld(6, 2) = "EXCO" : PZFeld(6, 3) = "Esp.Choc" : PZFeld(6, 4) = "Esp.Choc" : PZFeld(6, 5) = "39"
        ' Esp.Choc is programs 21/22 here, 23/24 in Variante8501 and 29/30 in Variante6401.
        PZFeld(7, 0) = "22" : PZFeld(7, 1) = "ESCg" : PZFeld(7, 2) = "EXCl" : PZFeld(7, 3) = "Esp.Choc" : PZFeld(7, 4) = "Esp.Choc" : PZFeld(7, 5) = "39"
        PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAL" : PZFeld(8, 2) = "CAL" : PZFeld(8, 3) = "Cafe au l." : PZFeld(8, 4) = "Cafe au l." : PZFeld(8, 5) = "21"
        PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CALg" : PZFeld(9, 2) = "CALl" : PZFeld(9, 3) = "Cafe au l." : PZFeld(9, 4) = "Cafe au l." : PZFeld(9, 5) = "21"
        ' Cappuccino takes programs 25 to 30 here, and all six rows share key 20.
        PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAP1" : PZFeld(10, 2) = "CAP1" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
        PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CP1g" : PZFeld(11, 2) = "CP1l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
        PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAP2" : PZFeld(12, 2) = "CAP2" : PZFeld(12, 3) = "Cappuccino" : PZFeld(12, 4) = "Cappuccino" : PZFeld(12, 5) = "20"
        PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CP2g" : PZFeld(13, 2) = "CP2l" : PZFeld(13, 3) = "Cappuccino" : PZFeld(13, 4) = "Cappuccino" : PZFeld(13, 5) = "20"
        PZFeld(14, 0) = "29" : PZFeld(14, 1) = "CAP3" : PZFeld(14, 2) = "CAP3" : PZFeld(14, 3) = "Cappuccino" : PZFeld(14, 4) = "Cappuccino" : PZFeld(14, 5) = "20"
        PZFeld(15, 0) = "30" : PZFeld(15, 1) = "CP3g" : PZFeld(15, 2) = "CP3l" : PZFeld(15, 3) = "Cappuccino" : PZFeld(15, 4) = "Cappuccino" : PZFeld(15, 5) = "20"
        PZFeld(16, 0) = "31" : PZFeld(16, 1) = "CHOC" : PZFeld(16, 2) = "CHOC" : PZFeld(16, 3) = "Schokolade" : PZFeld(16, 4) = "Schokolade" : PZFeld(16, 5) = "15"
        PZFeld(17, 0) = "32" : PZFeld(17, 1) = "CHOg" : PZFeld(17, 2) = "CHOl" : PZFeld(17, 3) = "Schokolade" : PZFeld(17, 4) = "Schokolade" : PZFeld(17, 5) = "15"
        ' ChocoMilk ends at program 34. The next row jumps to 37, so 35 and 36 have no row in this
        ' variant.
        PZFeld(18, 0) = "33" : PZFeld(18, 1) = "COM" : PZFeld(18, 2) = "COM" : PZFeld(18, 3) = "ChocoMilk" : PZFeld(18, 4) = "ChocoMilk" : PZFeld(18, 5) = "38"
        PZFeld(19, 0) = "34" : PZFeld(19, 1) = "COMg" : PZFeld(19, 2) = "COMl" : PZFeld(19, 3) = "ChocoMilk" : PZFeld(19, 4) = "ChocoMilk" : PZFeld(19, 5) = "38"
        ' From CSP1 onward every row equals Variante8501 in all six columns; only the row index is
        ' two lower.
        PZFeld(20, 0) = "37" : PZFeld(20, 1) = "CSP1" : PZFeld(20, 2) = "CSP1" : PZFeld(20, 3) = "Cap.Spez." : PZFeld(20, 4) = "Cap.Spez." : PZFeld(20, 5) = "30"
        PZFeld(21, 0) = "38" : PZFeld(21, 1) = "CS1g" : PZFeld(21, 2) = "CS1l" : PZFeld(21, 3) = "Cap.Spez." : PZFeld(21, 4) = "Cap.Spez." : PZFeld(21, 5) = "30"
        PZFeld(22, 0) = "39" : PZFeld(22, 1) = "TEE1" : PZFeld(22, 2) = "TEA1" : PZFeld(22, 3) = "Tee" : PZFeld(22, 4) = "Tee" : PZFeld(22, 5) = "31"
        PZFeld(23, 0) = "40" : PZFeld(23, 1) = "TE1g" : PZFeld(23, 2) = "TE1l" : PZFeld(23, 3) = "Tee" : PZFeld(23, 4) = "Tee" : PZFeld(23, 5) = "31"
        PZFeld(24, 0) = "41" : PZFeld(24, 1) = "BOU" : PZFeld(24, 2) = "SOUP" : PZFeld(24, 3) = "Suppe" : PZFeld(24, 4) = "Suppe" : PZFeld(24, 5) = "16"
        PZFeld(25, 0) = "42" : PZFeld(25, 1) = "BOUg" : PZFeld(25, 2) = "SOUl" : PZFeld(25, 3) = "Suppe" : PZFeld(25, 4) = "Suppe" : PZFeld(25, 5) = "16"
        ' Hot water 46 and its paired row 49 sit on either side of BECHER 47, as in Variante8501.
        PZFeld(26, 0) = "46" : PZFeld(26, 1) = "HW" : PZFeld(26, 2) = "HW" : PZFeld(26, 3) = "H.-Wasser" : PZFeld(26, 4) = "H.-Wasser" : PZFeld(26, 5) = "17"
        PZFeld(27, 0) = "47" : PZFeld(27, 1) = "BE" : PZFeld(27, 2) = "GOB" : PZFeld(27, 3) = "BECHER" : PZFeld(27, 4) = "BECHER" : PZFeld(27, 5) = "18"
        PZFeld(28, 0) = "49" : PZFeld(28, 1) = "HWg" : PZFeld(28, 2) = "HWl" : PZFeld(28, 3) = "H.-Wasser" : PZFeld(28, 4) = "H.-Wasser" : PZFeld(28, 5) = "17"
        PZFeld(29, 0) = "50" : PZFeld(29, 1) = "MAC2" : PZFeld(29, 2) = "MAC2" : PZFeld(29, 3) = "Macchiato" : PZFeld(29, 4) = "Macchiato" : PZFeld(29, 5) = "25"
        PZFeld(30, 0) = "51" : PZFeld(30, 1) = "MC2g" : PZFeld(30, 2) = "MC2l" : PZFeld(30, 3) = "Macchiato" : PZFeld(30, 4) = "Macchiato" : PZFeld(30, 5) = "25"
        PZFeld(31, 0) = "52" : PZFeld(31, 1) = "ESM2" : PZFeld(31, 2) = "ESMA" : PZFeld(31, 3) = "Esp.Macch." : PZFeld(31, 4) = "Esp.Macch." : PZFeld(31, 5) = "19"
        PZFeld(32, 0) = "53" : PZFeld(32, 1) = "EM2g" : PZFeld(32, 2) = "EM2l" : PZFeld(32, 3) = "Esp.Macch." : PZFeld(32, 4) = "Esp.Macch." : PZFeld(32, 5) = "19"
        PZFeld(33, 0) = "54" : PZFeld(33, 1) = "MEL1" : PZFeld(33, 2) = "MEL1" : PZFeld(33, 3) = "Melange" : PZFeld(33, 4) = "Melange" : PZFeld(33, 5) = "24"
        PZFeld(34, 0) = "55" : PZFeld(34, 1) = "ML1g" : PZFeld(34, 2) = "ML1l" : PZFeld(34, 3) = "Melange" : PZFeld(34, 4) = "Melange" : PZFeld(34, 5) = "24"
        PZFeld(35, 0) = "56" : PZFeld(35, 1) = "MOC" : PZFeld(35, 2) = "MOC" : PZFeld(35, 3) = "Melange" : PZFeld(35, 4) = "Melange" : PZFeld(35, 5) = "24"
        PZFeld(36, 0) = "57" : PZFeld(36, 1) = "MOCg" : PZFeld(36, 2) = "MOCl" : PZFeld(36, 3) = "Melange" : PZFeld(36, 4) = "Melange" : PZFeld(36, 5) = "24"

        ' Builds its own copy of the same two cold rows that Variante8501 uses.
        ReDim PZFeld_Kalt(1, 5)

        PZFeld_Kalt(0, 0) = "43" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
        PZFeld_Kalt(1, 0) = "44" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
			
      End Sub
    End Class
    'ACHTUNG Die Ausprägung 7802 Variante2Motoren_2SSS_ESPR_KFLN_OHNE_PULV_BS
    ' wurde abgekündigt geloescht und durch Ausprägung 8901 Variante2Motoren_2SSS_ESPR_KFLN_OHNE_PULV_BS ersetzt

    Public Class Variante6401

      ''' <summary>
      ''' Row-per-program table, Nothing until New fills it.
      ''' </summary>
      Public PZFeld(,) As String
      ''' <summary>
      ''' Cold-water rows with the same six columns as PZFeld.
      ''' </summary>
      Public PZFeld_Kalt(,) As String
			
      ''' <summary>
      ''' Builds a 27-row table for machine 6401, which has no CAF2, CAF3, ESP, CAP1, CAP3 or soup
      ''' rows. Programs 15 to 38 are assigned in a new order, so one number can name a different
      ''' drink than in the other two classes: 17 is CAP2 here but CAF2 there.
      ''' </summary>
      Public Sub New()
        'Maschine 6401 
        'PZFeld(,0) : Programmkennziffer
        'PZFeld(,1) : Kurzzeichen zum Anzeigen des Programms auf der Motorsteuerungskarte
        'PZFeld(,2) : Kurzzeichen welches im CAN-Bus übertragen und im Snack  die Meldungen des Programms anzeigt (evtl. zweite Zeile)
        'PZFeld(,3) : Kurzzeichen welches im CAN-Bus übertragen wird bei der CIS-Belegtabfrage
        'PZFeld(,4) : Kurzzeichen welches im Snack  der CIS-Belegtabfrage zugeordnet wird (z.B. Kaffe = Cappuccino)
        'PZFeld(,5) : Kurzzeichen welches im Snack des TBL bzw SW des Kaffeeautomaten zugeordnet wird (siehe Funktion
        ' PRUEF_CIS_PARAMETER)

        ReDim PZFeld(26, 5)

        ' Only the first Kaffee strength exists here; program 17 already belongs to CAP2.
        PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
        PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
        PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAP2" : PZFeld(2, 2) = "CAP2" : PZFeld(2, 3) = "Cappuccino" : PZFeld(2, 4) = "Cappuccino" : PZFeld(2, 5) = "20"
        PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CP2g" : PZFeld(3, 2) = "CP2l" : PZFeld(3, 3) = "Cappuccino" : PZFeld(3, 4) = "Cappuccino" : PZFeld(3, 5) = "20"
        ' CSP1 is program 19 here but 37 in the other variants; its key 30 is unchanged.
        PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CSP1" : PZFeld(4, 2) = "CSP1" : PZFeld(4, 3) = "Cap.Spez." : PZFeld(4, 4) = "Cap.Spez." : PZFeld(4, 5) = "30"
        PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CS1g" : PZFeld(5, 2) = "CS1l" : PZFeld(5, 3) = "Cap.Spez." : PZFeld(5, 4) = "Cap.Spez." : PZFeld(5, 5) = "30"
        PZFeld(6, 0) = "21" : PZFeld(6, 1) = "CAL" : PZFeld(6, 2) = "CAL" : PZFeld(6, 3) = "Cafe au l." : PZFeld(6, 4) = "Cafe au l." : PZFeld(6, 5) = "21"
        PZFeld(7, 0) = "22" : PZFeld(7, 1) = "CALg" : PZFeld(7, 2) = "CALl" : PZFeld(7, 3) = "Cafe au l." : PZFeld(7, 4) = "Cafe au l." : PZFeld(7, 5) = "21"
        PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CHOC" : PZFeld(8, 2) = "CHOC" : PZFeld(8, 3) = "Schokolade" : PZFeld(8, 4) = "Schokolade" : PZFeld(8, 5) = "15"
        PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CHOg" : PZFeld(9, 2) = "CHOl" : PZFeld(9, 3) = "Schokolade" : PZFeld(9, 4) = "Schokolade" : PZFeld(9, 5) = "15"
        PZFeld(10, 0) = "25" : PZFeld(10, 1) = "COM" : PZFeld(10, 2) = "COM" : PZFeld(10, 3) = "ChocoMilk" : PZFeld(10, 4) = "ChocoMilk" : PZFeld(10, 5) = "38"
        PZFeld(11, 0) = "26" : PZFeld(11, 1) = "COMg" : PZFeld(11, 2) = "COMl" : PZFeld(11, 3) = "ChocoMilk" : PZFeld(11, 4) = "ChocoMilk" : PZFeld(11, 5) = "38"
        PZFeld(12, 0) = "27" : PZFeld(12, 1) = "TEE1" : PZFeld(12, 2) = "TEA1" : PZFeld(12, 3) = "Tee" : PZFeld(12, 4) = "Tee" : PZFeld(12, 5) = "31"
        PZFeld(13, 0) = "28" : PZFeld(13, 1) = "TE1g" : PZFeld(13, 2) = "TE1l" : PZFeld(13, 3) = "Tee" : PZFeld(13, 4) = "Tee" : PZFeld(13, 5) = "31"
        ' Key 39 for Esp.Choc is the same in all three classes, although its program numbers
        ' differ.
        PZFeld(14, 0) = "29" : PZFeld(14, 1) = "ESCO" : PZFeld(14, 2) = "EXCO" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
        PZFeld(15, 0) = "30" : PZFeld(15, 1) = "ESCg" : PZFeld(15, 2) = "EXCl" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
        PZFeld(16, 0) = "31" : PZFeld(16, 1) = "MAC2" : PZFeld(16, 2) = "MAC2" : PZFeld(16, 3) = "Macchiato" : PZFeld(16, 4) = "Macchiato" : PZFeld(16, 5) = "25"
        PZFeld(17, 0) = "32" : PZFeld(17, 1) = "MC2g" : PZFeld(17, 2) = "MC2l" : PZFeld(17, 3) = "Macchiato" : PZFeld(17, 4) = "Macchiato" : PZFeld(17, 5) = "25"
        PZFeld(18, 0) = "33" : PZFeld(18, 1) = "ESM2" : PZFeld(18, 2) = "ESMA" : PZFeld(18, 3) = "Esp.Macch." : PZFeld(18, 4) = "Esp.Macch." : PZFeld(18, 5) = "19"
        PZFeld(19, 0) = "34" : PZFeld(19, 1) = "EM2g" : PZFeld(19, 2) = "EM2l" : PZFeld(19, 3) = "Esp.Macch." : PZFeld(19, 4) = "Esp.Macch." : PZFeld(19, 5) = "19"
        ' Rows are not sorted by program number: after 46, 47 and 49 the table goes back to 35 to
        ' 38. A caller must scan every row rather than stop at the first larger number or search
        ' by halves.
        PZFeld(20, 0) = "46" : PZFeld(20, 1) = "HW" : PZFeld(20, 2) = "HW" : PZFeld(20, 3) = "H.-Wasser" : PZFeld(20, 4) = "H.-Wasser" : PZFeld(20, 5) = "17"
        PZFeld(21, 0) = "47" : PZFeld(21, 1) = "BE" : PZFeld(21, 2) = "GOB" : PZFeld(21, 3) = "BECHER" : PZFeld(21, 4) = "BECHER" : PZFeld(21, 5) = "18"
        PZFeld(22, 0) = "49" : PZFeld(22, 1) = "HWg" : PZFeld(22, 2) = "HWl" : PZFeld(22, 3) = "H.-Wasser" : PZFeld(22, 4) = "H.-Wasser" : PZFeld(22, 5) = "17"
        ' Melange is program 35 here, the number Variante8501 gives to ChocoMilk; its key stays
        ' 24.
        PZFeld(23, 0) = "35" : PZFeld(23, 1) = "MEL1" : PZFeld(23, 2) = "MEL1" : PZFeld(23, 3) = "Melange" : PZFeld(23, 4) = "Melange" : PZFeld(23, 5) = "24"
        PZFeld(24, 0) = "36" : PZFeld(24, 1) = "ML1g" : PZFeld(24, 2) = "ML1l" : PZFeld(24, 3) = "Melange" : PZFeld(24, 4) = "Melange" : PZFeld(24, 5) = "24"
        ' As in the other classes, MOC and MOCg share the Melange name and key 24, so only columns
        ' 0 to 2 tell them apart from MEL1.
        PZFeld(25, 0) = "37" : PZFeld(25, 1) = "MOC" : PZFeld(25, 2) = "MOC" : PZFeld(25, 3) = "Melange" : PZFeld(25, 4) = "Melange" : PZFeld(25, 5) = "24"
        PZFeld(26, 0) = "38" : PZFeld(26, 1) = "MOCg" : PZFeld(26, 2) = "MOCl" : PZFeld(26, 3) = "Melange" : PZFeld(26, 4) = "Melange" : PZFeld(26, 5) = "24"

        ' The cold table is the same in all three classes: programs 43 and 44 keep their numbers,
        ' although this variant renumbers its hot programs.
        ReDim PZFeld_Kalt(1, 5)

        PZFeld_Kalt(0, 0) = "43" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
        PZFeld_Kalt(1, 0) = "44" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
			
      End Sub
    End Class
		
		
    Partial Public Class Variante8601

    End Class

  End Class
	
End Class
