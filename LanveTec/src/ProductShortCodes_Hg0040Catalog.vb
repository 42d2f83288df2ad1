' Holds fixed string tables for one machine catalog: a shared selection table of options, and a
' Variante01 class whose constructor fills a product table. Both tables use the same six-column
' row layout: a number kept as text in column 0, two short codes in columns 1 and 2, two long
' texts in columns 3 and 4, and another numeric string in column 5. Nothing here reads the tables.
' Callers must find a row by matching column 0, because neither table keeps its keys contiguous or
' in row order.
Partial Public Class HGPZKurzbezeichner
	Public Class Hg0040Catalog

		''' <summary>
		''' This is a Const, so its value is compiled into each referencing caller as a literal, and
		''' a change takes effect only in code rebuilt against this class.
		''' </summary>
		Public Const MAXANZMOTORE As Byte = 30

		''' <summary>
		''' The table is Shared and not ReadOnly, so there is one array per process, and any edit or
		''' reassignment is seen by every caller. Column 0 runs "1" to "13" and then jumps to "80",
		''' so on the last row the row index and the key differ: row 13 holds key "80". Column 5 is
		''' different in every row.
		''' </summary>
		Public Shared SelectionTable As String(,) = {
			{"1", "ZU", "SU", "Zucker", "Sugar", "2"},
			{"2", "WE", "WH", "Weisser", "Whitener", "3"},
			{"3", ">>", ">>", "Stärker", "Stronger", "4"},
			{"4", "STK", "STK", "Stick", "Stick", "5"},
			{"5", "Kanne", "POT", "Kannenwahl", "Pot", "6"},
			{"6", "<<", "<<", "Schwächer", "Weaker", "7"},
			{"7", "ST", "ST", "Start", "Start", "8"},
			{"8", "KBE", "NCU", "Becher Storno", "No cup", "9"},
			{"9", "MOZW", "+MOC", "Mokkazuwahl", "Add mocca", "10"},
			{"10", "ZU>>", "SU>>", "Zucker steppen", "Step sugar", "11"},
			{"11", "WE>>", "WH>>", "Weisser steppen", "Step whitener", "22"},
			{"12", "UM1", "UM1", "Umschalt 1", "Chr over 1", "36"},
			{"13", "NOZU", "NOSU", "Abwahl Zucker", "No sugar", "46"},
			{"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}}


		Public Class Variante01

			''' <summary>
			''' Only the constructor fills this field. Each instance gets its own array, and because
			''' the field is public, callers may edit or replace it.
			''' </summary>
			Public PZFeld(,) As String
			Public PZFeld_Kalt(,) As String

			Sub New()

				' Array bounds are inclusive, so this allocates 25 rows by 6 columns, and every
				' cell stays Nothing until assigned. The last row filled below must be row 24, and
				' adding a row means raising the first bound.
				ReDim PZFeld(24, 5)

				PZFeld(0, 0) = "15" '(Masch Pk)
				PZFeld(0, 1) = "CAF1" 'Neu
				PZFeld(0, 2) = "COF1" 'Neu
				PZFeld(0, 3) = "Kaffee"
				PZFeld(0, 4) = "Kaffee"
				PZFeld(0, 5) = "13"

				PZFeld(1, 0) = "16" '(Masch Pk)
				PZFeld(1, 1) = "CA1g" 'Neu
				PZFeld(1, 2) = "CO1l" 'Neu
				PZFeld(1, 3) = "Kaffee"
				PZFeld(1, 4) = "Kaffee"
				PZFeld(1, 5) = "13"

				PZFeld(2, 0) = "17" '(Masch Pk)
				PZFeld(2, 1) = "ESP" 'Neu
				PZFeld(2, 2) = "ESP" 'Neu
				PZFeld(2, 3) = "Espresso"
				PZFeld(2, 4) = "Espresso"
				PZFeld(2, 5) = "37"

				' Column 0 does not follow row order: rows 3 to 5 carry keys 35 to 37 between keys
				' 17 and 18, so a row cannot be computed from its key.
				PZFeld(3, 0) = "35" '(Masch Pk) 
				PZFeld(3, 1) = "RIS" 'Neu
				PZFeld(3, 2) = "RIS" 'Neu
				PZFeld(3, 3) = "Espresso"
				PZFeld(3, 4) = "Espresso"
				PZFeld(3, 5) = "37"

				PZFeld(4, 0) = "36" '(Masch Pk) 
				PZFeld(4, 1) = "ESPg" 'Neu
				PZFeld(4, 2) = "ESPg" 'Neu
				PZFeld(4, 3) = "Espresso"
				PZFeld(4, 4) = "Espresso"
				PZFeld(4, 5) = "37"

				PZFeld(5, 0) = "37" '(Masch Pk) 
				PZFeld(5, 1) = "DOPP" 'Neu
				PZFeld(5, 2) = "DOPP" 'Neu
				PZFeld(5, 3) = "Espresso"
				PZFeld(5, 4) = "Espresso"
				PZFeld(5, 5) = "37"

				PZFeld(6, 0) = "18" '(Masch Pk)
				PZFeld(6, 1) = "ESMA" 'Neu
				PZFeld(6, 2) = "EsMA" 'Neu
				PZFeld(6, 3) = "Esp.Macch."
				PZFeld(6, 4) = "Esp.Macch."
				PZFeld(6, 5) = "19"

				PZFeld(7, 0) = "19" '(Masch Pk)
				PZFeld(7, 1) = "CAP1" 'Neu
				PZFeld(7, 2) = "CAP1" 'Neu
				PZFeld(7, 3) = "Cappuccino"
				PZFeld(7, 4) = "Cappuccino"
				PZFeld(7, 5) = "20"

				PZFeld(8, 0) = "20" '(Masch Pk)
				PZFeld(8, 1) = "CP1g" 'Neu
				PZFeld(8, 2) = "CP1l" 'Neu
				PZFeld(8, 3) = "Cappuccino"
				PZFeld(8, 4) = "Cappuccino"
				PZFeld(8, 5) = "20"

				PZFeld(9, 0) = "21" '(Masch Pk)
				PZFeld(9, 1) = "CAP2" 'Neu
				PZFeld(9, 2) = "CAP2" 'Neu
				PZFeld(9, 3) = "Cappuccino"
				PZFeld(9, 4) = "Cappuccino"
				PZFeld(9, 5) = "20"

				PZFeld(10, 0) = "22" '(Masch Pk)
				PZFeld(10, 1) = "CP2g" 'Neu
				PZFeld(10, 2) = "CP2l" 'Neu
				PZFeld(10, 3) = "Cappuccino"
				PZFeld(10, 4) = "Cappuccino"
				PZFeld(10, 5) = "20"

				PZFeld(11, 0) = "23" '(Masch Pk)
				PZFeld(11, 1) = "MEL1" 'Neu
				PZFeld(11, 2) = "MEL1" 'Neu
				PZFeld(11, 3) = "Melange"
				PZFeld(11, 4) = "Melange"
				PZFeld(11, 5) = "24"

				PZFeld(12, 0) = "24" '(Masch Pk)
				PZFeld(12, 1) = "ML1g" 'Neu
				PZFeld(12, 2) = "ML1l" 'Neu
				PZFeld(12, 3) = "Melange"
				PZFeld(12, 4) = "Melange"
				PZFeld(12, 5) = "24"

				PZFeld(13, 0) = "25" '(Masch Pk)
				PZFeld(13, 1) = "CAL" 'Neu
				PZFeld(13, 2) = "CAL" 'Neu
				PZFeld(13, 3) = "Cafe au l."
				PZFeld(13, 4) = "Cafe au l."
				PZFeld(13, 5) = "21"


				PZFeld(14, 0) = "26" '(Masch Pk)
				PZFeld(14, 1) = "CALg" 'Neu
				PZFeld(14, 2) = "CALl" 'Neu
				PZFeld(14, 3) = "Cafe au l."
				PZFeld(14, 4) = "Cafe au l."
				PZFeld(14, 5) = "21"

				PZFeld(15, 0) = "27" '(Masch Pk)
				PZFeld(15, 1) = "MAC" 'Neu
				PZFeld(15, 2) = "MAC" 'Neu
				PZFeld(15, 3) = "Macchiato"
				PZFeld(15, 4) = "Macchiato"
				PZFeld(15, 5) = "25"


				PZFeld(16, 0) = "28" '(Masch Pk)
				PZFeld(16, 1) = "MACg" 'Neu
				PZFeld(16, 2) = "MACl" 'Neu
				PZFeld(16, 3) = "Macchiato"
				PZFeld(16, 4) = "Macchiato"
				PZFeld(16, 5) = "25"


				PZFeld(17, 0) = "29" '(Masch Pk)
				PZFeld(17, 1) = "COM" 'Neu
				PZFeld(17, 2) = "COM" 'neu
				PZFeld(17, 3) = "ChocoMilk"
				PZFeld(17, 4) = "ChocoMilk"
				PZFeld(17, 5) = "38"

				PZFeld(18, 0) = "30" '(Masch Pk)
				PZFeld(18, 1) = "COMg" 'Neu
				PZFeld(18, 2) = "COMl" 'Neu
				PZFeld(18, 3) = "ChocoMilk"
				PZFeld(18, 4) = "ChocoMilk"
				PZFeld(18, 5) = "38"


				PZFeld(19, 0) = "31" '(Masch Pk) 
				PZFeld(19, 1) = "UNI1" 'Neu
				PZFeld(19, 2) = "UNI1" 'Neu
				PZFeld(19, 3) = "Vanillem."
				PZFeld(19, 4) = "Vanillem."
				PZFeld(19, 5) = "32"

				PZFeld(20, 0) = "32" '(Masch Pk) 
				PZFeld(20, 1) = "UI1g" 'Neu
				PZFeld(20, 2) = "UI1g" 'Neu
				PZFeld(20, 3) = "Vanillem."
				PZFeld(20, 4) = "Vanillem."
				PZFeld(20, 5) = "32"


				PZFeld(21, 0) = "33" '(Masch Pk)
				PZFeld(21, 1) = "CAP3" 'Neu
				PZFeld(21, 2) = "CAP3" 'Neu
				PZFeld(21, 3) = "Cappuccino"
				PZFeld(21, 4) = "Cappuccino"
				PZFeld(21, 5) = "20"

				PZFeld(22, 0) = "34" '(Masch Pk)
				PZFeld(22, 1) = "CP3g" 'Neu
				PZFeld(22, 2) = "CP3l" 'Neu
				PZFeld(22, 3) = "Cappuccino"
				PZFeld(22, 4) = "Cappuccino"
				PZFeld(22, 5) = "20"

				' Keys 38 and 39 follow 34 and skip 35 to 37, which rows 3 to 5 already use, so
				' all 25 keys in column 0 are distinct.
				PZFeld(23, 0) = "38" '(Masch Pk) 
				PZFeld(23, 1) = "HW" 'Neu
				PZFeld(23, 2) = "HW" 'Neu
				PZFeld(23, 3) = "H.-Wasser"
				PZFeld(23, 4) = "H.-Wasser"
				PZFeld(23, 5) = "17"

				PZFeld(24, 0) = "39" '(Masch Pk) 
				PZFeld(24, 1) = "HWg" 'Neu
				PZFeld(24, 2) = "HWl" 'Neu
				PZFeld(24, 3) = "H.-Wasser"
				PZFeld(24, 4) = "H.-Wasser"
				PZFeld(24, 5) = "17"

			End Sub

		End Class


	End Class
End Class
