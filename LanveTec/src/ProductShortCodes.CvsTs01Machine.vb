' Holds fixed lookup tables of product rows for two machine variants, plus a shared table of
' control keys. Every table is a two-dimensional String array with six columns per row. No logic
' runs here: callers index the arrays directly, so a value's meaning comes only from its column
' position. Each variant class pairs a main PZFeld table with a two-row PZFeld_Kalt table. Both
' pairs reuse first-column values 43 and 44, so a lookup by that column must know which table it
' is searching.
Option Strict Off
Option Explicit On

Partial Public Class HGPZKurzbezeichner
	
	Partial Public Class CvsTs01Machine
		
		''' <summary>
		''' Both arrays are instance fields with initializers rather than Shared, so each new
		''' instance builds its own copies.
		''' </summary>
		Public Class Variante6301
			''' <summary>
			''' 49 rows by 6 columns. Rows mostly come in pairs whose code columns differ by a
			''' lowercase g and l suffix: for example, CAF1/COF1 is followed by CA1g/CO1l, and both
			''' rows share the name Kaffee and the last column 13. First-column values are not in
			''' ascending order, since 52 and 53 sit right after 28. A row must therefore be found
			''' by scanning for its value, not by subtracting an offset from that value.
			''' </summary>
			Public PZFeld(,) As String = { _
				{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
				{"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
				{"17", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
				{"18", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
				{"19", "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
				{"20", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
				{"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
				{"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
				{"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
				{"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
				{"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
				{"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
				{"27", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
				{"28", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
				{"52", "CAP4", "CAP4", "Cappuccino", "Cappuccino", "20"}, _
				{"53", "CP4g", "CP4l", "Cappuccino", "Cappuccino", "20"}, _
				{"29", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
				{"30", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
				{"31", "ESC2", "EXC2", "Esp.Choc", "Esp.Choc", "39"}, _
				{"32", "ES2g", "EX2l", "Esp.Choc", "Esp.Choc", "39"}, _
				{"33", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
				{"34", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
				{"35", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
				{"36", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
				{"37", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
				{"38", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
				{"39", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
				{"40", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
				{"41", "AMI", "AMI", "Americano", "Americano", "47"}, _
				{"42", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
				{"43", "MIL", "MIL", "Milch", "Milch", "48"}, _
				{"44", "MILg", "MILl", "Milch", "Milch", "48"}, _
				{"45", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
				{"46", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
				{"60", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
				{"61", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
				{"50", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"51", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"62", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"63", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
				{"48", "BE", "GOB", "BECHER", "BECHER", "18"}, _
				{"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
				{"54", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
				{"55", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
				{"56", "MEL2", "MEL2", "Melange", "Melange", "24"}, _
				{"57", "ML2g", "ML2h", "Melange", "Melange", "24"}, _
				{"58", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"}, _
				{"59", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"}}
			
			''' <summary>
			''' Reuses first-column values 43 and 44, which in PZFeld belong to the MIL and MILg
			''' rows.
			''' </summary>
			Public PZFeld_Kalt(,) As String = { _
				{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
				{"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
		End Class
		
		''' <summary>
		''' Uses the same six-column layout as Variante6301, but with a different product set and
		''' numbering: here the CAL rows have first-column values 19 and 20, whereas in Variante6301
		''' they have 21 and 22.
		''' </summary>
		Public Class Variante6406
			''' <summary>
			''' 32 rows. Here 43 and 44 are the UNI and UNIg rows, which again clash with the same
			''' values in PZFeld_Kalt.
			''' </summary>
			Public PZFeld(,) As String = { _
				{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
				{"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
				{"17", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
				{"18", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
				{"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
				{"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
				{"21", "CAL2", "CAL2", "Cafe au l.", "Cafe au l.", "21"}, _
				{"22", "CL2g", "CL2l", "Cafe au l.", "Cafe au l.", "21"}, _
				{"25", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
				{"26", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
				{"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
				{"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
				{"29", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
				{"30", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
				{"23", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
				{"24", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
				{"39", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
				{"40", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
				{"41", "MIL", "MIL", "Milch", "Milch", "48"}, _
				{"42", "MILg", "MILl", "Milch", "Milch", "48"}, _
				{"43", "UNI", "UNI", "UniMilch", "UniMilch", "32"}, _
				{"44", "UNIg", "UNIl", "UniMilch", "UniMilch", "32"}, _
				{"31", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
				{"32", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
				{"33", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
				{"34", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
				{"35", "MAC3", "MAC3", "Macchiato", "Macchiato", "25"}, _
				{"36", "MC3g", "MC3l", "Macchiato", "Macchiato", "25"}, _
				{"37", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"38", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
				{"45", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"}, _
				{"46", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"}}
			
			''' <summary>
			''' Holds the same values as Variante6301.PZFeld_Kalt but is a separate array per
			''' instance, so writing an element of one leaves the other unchanged.
			''' </summary>
			Public PZFeld_Kalt(,) As String = { _
				{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
				{"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
		End Class
		
		
		Partial Public Class Variante4303
			''' <summary>
			''' Declared without an initializer, so both fields stay Nothing until assigned. Calling
			''' GetLength or reading an element before then raises a NullReferenceException.
			''' </summary>
			Public PZFeld(,) As String
			Public PZFeld_Kalt(,) As String
		End Class
		''' <summary>
		''' Shared, so one array serves every caller, and an element written through it is seen
		''' everywhere. 14 rows. The fourth and fifth columns give German and English wording, for
		''' example Zucker and Sugar. For rows 1 to 11 the last column is the first column plus one
		''' (7 gives 8), but row 12 maps to 36, row 13 to 46, and row 79 to itself.
		''' </summary>
		Public Shared FixedSelectionTable(,) As String = { _
			{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
			{"2", "WE", "WH", "Weisser", "Whitener", "3"}, _
			{"3", ">>", ">>", "Stärker", "Stronger", "4"}, _
			{"4", "STK", "STK", "Stick", "Stick", "5"}, _
			{"5", "Kanne", "POT", "Kannenwahl", "Pot", "6"}, _
			{"6", "<<", "<<", "Schwächer", "Weaker", "7"}, _
			{"7", "ST", "ST", "Start", "Start", "8"}, _
			{"8", "KBE", "NCU", "Becher Storno", "No cup", "9"}, _
			{"9", "MOZW", "+MOC", "Mokkazuwahl", "Add mocca", "10"}, _
			{"10", "ZU>>", "SU>>", "Zucker steppen", "Step sugar", "11"}, _
			{"11", "WE>>", "WH>>", "Weisser steppen", "Step whitener", "12"}, _
			{"12", "UM1", "UM1", "Umschalt 1", "Chr over 1", "36"}, _
			{"13", "NOZU", "NOSU", "Abwahl Zucker", "No sugar", "46"}, _
			{"79", "CD1", "CD1", "Becherwerk 1", "Cup dispenser 1", "79"}}
		
	End Class
	
End Class
