Partial Public Class HGPZKurzbezeichner
	Partial Public Class CvtKpCatalog


		Partial Public Class Variante01

			Sub New()

				' ReDim takes inclusive upper bounds, so (19, 5) gives 20 rows by 6 columns.
				' Adding a row means raising 19 first, or the new assignment throws
				' IndexOutOfRangeException.
				ReDim PZFeld(19, 5)

				PZFeld(0, 0) = "15" '(Masch Pk)
				PZFeld(0, 1) = "CAF1" 'Neu
				PZFeld(0, 2) = "COF1" 'Neu
				PZFeld(0, 3) = "Kaffee"
				PZFeld(0, 4) = "Kaffee"
				PZFeld(0, 5) = "13"

				' Products come in pairs with consecutive keys. The second row has its own short
				' codes but repeats the first row's long labels and icon number.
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

				PZFeld(3, 0) = "18" '(Masch Pk)
				PZFeld(3, 1) = "ESPg" 'Neu
				PZFeld(3, 2) = "ESPl" 'Neu
				PZFeld(3, 3) = "Espresso"
				PZFeld(3, 4) = "Espresso"
				PZFeld(3, 5) = "37"

				PZFeld(4, 0) = "25" '(Masch Pk)
				PZFeld(4, 1) = "CAL" 'Neu
				PZFeld(4, 2) = "CAL" 'Neu
				PZFeld(4, 3) = "Cafe au l."
				PZFeld(4, 4) = "Cafe au l."
				PZFeld(4, 5) = "21"


				PZFeld(5, 0) = "26" '(Masch Pk)
				PZFeld(5, 1) = "CALg" 'Neu
				PZFeld(5, 2) = "CALl" 'Neu
				PZFeld(5, 3) = "Cafe au l."
				PZFeld(5, 4) = "Cafe au l."
				PZFeld(5, 5) = "21"

				PZFeld(6, 0) = "27" '(Masch Pk)
				PZFeld(6, 1) = "MAC" 'Neu
				PZFeld(6, 2) = "MAC" 'Neu
				PZFeld(6, 3) = "Macchiato"
				PZFeld(6, 4) = "Macchiato"
				PZFeld(6, 5) = "25"


				PZFeld(7, 0) = "28" '(Masch Pk)
				PZFeld(7, 1) = "MACg" 'Neu
				PZFeld(7, 2) = "MACl" 'Neu
				PZFeld(7, 3) = "Macchiato"
				PZFeld(7, 4) = "Macchiato"
				PZFeld(7, 5) = "25"


				' Rows are not in key order: key 19 is at row 8, after keys 25 to 28, and keys 33
				' and 34 do not occur here. Find a product by matching column 0, not by working
				' out a row from its key.
				PZFeld(8, 0) = "19" '(Masch Pk)
				PZFeld(8, 1) = "CAP1" 'Neu
				PZFeld(8, 2) = "CAP1" 'Neu
				PZFeld(8, 3) = "Cappuccino"
				PZFeld(8, 4) = "Cappuccino"
				PZFeld(8, 5) = "20"

				PZFeld(9, 0) = "20" '(Masch Pk)
				PZFeld(9, 1) = "CP1g" 'Neu
				PZFeld(9, 2) = "CP1l" 'Neu
				PZFeld(9, 3) = "Cappuccino"
				PZFeld(9, 4) = "Cappuccino"
				PZFeld(9, 5) = "20"

				PZFeld(10, 0) = "21" '(Masch Pk)
				PZFeld(10, 1) = "CAP2" 'Neu
				PZFeld(10, 2) = "CAP2" 'Neu
				PZFeld(10, 3) = "Cappuccino"
				PZFeld(10, 4) = "Cappuccino"
				PZFeld(10, 5) = "20"

				PZFeld(11, 0) = "22" '(Masch Pk)
				PZFeld(11, 1) = "CP2g" 'Neu
				PZFeld(11, 2) = "CP2l" 'Neu
				PZFeld(11, 3) = "Cappuccino"
				PZFeld(11, 4) = "Cappuccino"
				PZFeld(11, 5) = "20"

				PZFeld(12, 0) = "23" '(Masch Pk)
				PZFeld(12, 1) = "COM" 'Neu
				PZFeld(12, 2) = "COM" 'neu
				PZFeld(12, 3) = "ChocoMilk"
				PZFeld(12, 4) = "ChocoMilk"
				PZFeld(12, 5) = "38"

				PZFeld(13, 0) = "24" '(Masch Pk)
				PZFeld(13, 1) = "COMg" 'Neu
				PZFeld(13, 2) = "COMl" 'Neu
				PZFeld(13, 3) = "ChocoMilk"
				PZFeld(13, 4) = "ChocoMilk"
				PZFeld(13, 5) = "38"


				PZFeld(14, 0) = "29" '(Masch Pk) 
				PZFeld(14, 1) = "UNI1" 'Neu
				PZFeld(14, 2) = "UNI1" 'Neu
				PZFeld(14, 3) = "Vanillem."
				PZFeld(14, 4) = "Vanillem."
				PZFeld(14, 5) = "32"

				PZFeld(15, 0) = "30" '(Masch Pk) 
				PZFeld(15, 1) = "UI1g" 'Neu
				PZFeld(15, 2) = "UI1g" 'Neu
				PZFeld(15, 3) = "Vanillem."
				PZFeld(15, 4) = "Vanillem."
				PZFeld(15, 5) = "32"

				PZFeld(16, 0) = "31" '(Masch Pk)
				PZFeld(16, 1) = "ESMA" 'Neu
				PZFeld(16, 2) = "EsMA" 'Neu
				PZFeld(16, 3) = "Esp.Macch."
				PZFeld(16, 4) = "Esp.Macch."
				PZFeld(16, 5) = "19"


				PZFeld(17, 0) = "32" '(Masch Pk)
				PZFeld(17, 1) = "ESMg" 'Neu
				PZFeld(17, 2) = "ESMl" 'Neu
				PZFeld(17, 3) = "Esp.Macch."
				PZFeld(17, 4) = "Esp.Macch."
				PZFeld(17, 5) = "19"


				PZFeld(18, 0) = "35" '(Masch Pk) 
				PZFeld(18, 1) = "HW" 'Neu
				PZFeld(18, 2) = "HW" 'Neu
				PZFeld(18, 3) = "H.-Wasser"
				PZFeld(18, 4) = "H.-Wasser"
				PZFeld(18, 5) = "17"

				PZFeld(19, 0) = "36" '(Masch Pk) 
				PZFeld(19, 1) = "HWg" 'Neu
				PZFeld(19, 2) = "HWl" 'Neu
				PZFeld(19, 3) = "H.-Wasser"
				PZFeld(19, 4) = "H.-Wasser"
				PZFeld(19, 5) = "17"

			End Sub

		End Class

		''' <summary>
		''' Same rows as Variante01, plus milk under keys 33 and 34. That moves hot water from rows
		''' 18 and 19 to rows 20 and 21. Because a key's row index differs between variants, only
		''' column 0 identifies a product.
		''' </summary>
		Public Class Variante02

			Public PZFeld(,) As String
			Public PZFeld_Kalt(,) As String

			Sub New()

				' 22 rows, indices 0 to 21. The bound must be raised before a row is appended.
				ReDim PZFeld(21, 5)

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

				PZFeld(3, 0) = "18" '(Masch Pk)
				PZFeld(3, 1) = "ESPg" 'Neu
				PZFeld(3, 2) = "ESPl" 'Neu
				PZFeld(3, 3) = "Espresso"
				PZFeld(3, 4) = "Espresso"
				PZFeld(3, 5) = "37"

				PZFeld(4, 0) = "25" '(Masch Pk)
				PZFeld(4, 1) = "CAL" 'Neu
				PZFeld(4, 2) = "CAL" 'Neu
				PZFeld(4, 3) = "Cafe au l."
				PZFeld(4, 4) = "Cafe au l."
				PZFeld(4, 5) = "21"

				PZFeld(5, 0) = "26" '(Masch Pk)
				PZFeld(5, 1) = "CALg" 'Neu
				PZFeld(5, 2) = "CALl" 'Neu
				PZFeld(5, 3) = "Cafe au l."
				PZFeld(5, 4) = "Cafe au l."
				PZFeld(5, 5) = "21"

				PZFeld(6, 0) = "27" '(Masch Pk)
				PZFeld(6, 1) = "MAC" 'Neu
				PZFeld(6, 2) = "MAC" 'Neu
				PZFeld(6, 3) = "Macchiato"
				PZFeld(6, 4) = "Macchiato"
				PZFeld(6, 5) = "25"

				PZFeld(7, 0) = "28" '(Masch Pk)
				PZFeld(7, 1) = "MACg" 'Neu
				PZFeld(7, 2) = "MACl" 'Neu
				PZFeld(7, 3) = "Macchiato"
				PZFeld(7, 4) = "Macchiato"
				PZFeld(7, 5) = "25"

				PZFeld(8, 0) = "19" '(Masch Pk)
				PZFeld(8, 1) = "CAP1" 'Neu
				PZFeld(8, 2) = "CAP1" 'Neu
				PZFeld(8, 3) = "Cappuccino"
				PZFeld(8, 4) = "Cappuccino"
				PZFeld(8, 5) = "20"

				PZFeld(9, 0) = "20" '(Masch Pk)
				PZFeld(9, 1) = "CP1g" 'Neu
				PZFeld(9, 2) = "CP1l" 'Neu
				PZFeld(9, 3) = "Cappuccino"
				PZFeld(9, 4) = "Cappuccino"
				PZFeld(9, 5) = "20"

				PZFeld(10, 0) = "21" '(Masch Pk)
				PZFeld(10, 1) = "CAP2" 'Neu
				PZFeld(10, 2) = "CAP2" 'Neu
				PZFeld(10, 3) = "Cappuccino"
				PZFeld(10, 4) = "Cappuccino"
				PZFeld(10, 5) = "20"

				PZFeld(11, 0) = "22" '(Masch Pk)
				PZFeld(11, 1) = "CP2g" 'Neu
				PZFeld(11, 2) = "CP2l" 'Neu
				PZFeld(11, 3) = "Cappuccino"
				PZFeld(11, 4) = "Cappuccino"
				PZFeld(11, 5) = "20"

				PZFeld(12, 0) = "23" '(Masch Pk)
				PZFeld(12, 1) = "COM" 'Neu
				PZFeld(12, 2) = "COM" 'neu
				PZFeld(12, 3) = "ChocoMilk"
				PZFeld(12, 4) = "ChocoMilk"
				PZFeld(12, 5) = "38"

				PZFeld(13, 0) = "24" '(Masch Pk)
				PZFeld(13, 1) = "COMg" 'Neu
				PZFeld(13, 2) = "COMl" 'Neu
				PZFeld(13, 3) = "ChocoMilk"
				PZFeld(13, 4) = "ChocoMilk"
				PZFeld(13, 5) = "38"


				PZFeld(14, 0) = "29" '(Masch Pk) 
				PZFeld(14, 1) = "UNI1" 'Neu
				PZFeld(14, 2) = "UNI1" 'Neu
				PZFeld(14, 3) = "Vanillem."
				PZFeld(14, 4) = "Vanillem."
				PZFeld(14, 5) = "32"

				PZFeld(15, 0) = "30" '(Masch Pk) 
				PZFeld(15, 1) = "UI1g" 'Neu
				PZFeld(15, 2) = "UI1g" 'Neu
				PZFeld(15, 3) = "Vanillem."
				PZFeld(15, 4) = "Vanillem."
				PZFeld(15, 5) = "32"


				PZFeld(16, 0) = "31" '(Masch Pk)
				PZFeld(16, 1) = "ESMA" 'Neu
				PZFeld(16, 2) = "EsMA" 'Neu
				PZFeld(16, 3) = "Esp.Macch."
				PZFeld(16, 4) = "Esp.Macch."
				PZFeld(16, 5) = "19"

				PZFeld(17, 0) = "32" '(Masch Pk)
				PZFeld(17, 1) = "ESMg" 'Neu
				PZFeld(17, 2) = "ESMl" 'Neu
				PZFeld(17, 3) = "Esp.Macch."
				PZFeld(17, 4) = "Esp.Macch."
				PZFeld(17, 5) = "19"

				PZFeld(18, 0) = "33" '(Masch Pk) 
				PZFeld(18, 1) = "MIL" 'Neu
				PZFeld(18, 2) = "MIL" 'Neu
				PZFeld(18, 3) = "Milch"
				PZFeld(18, 4) = "Milch"
				PZFeld(18, 5) = "48"

				PZFeld(19, 0) = "34" '(Masch Pk) 
				PZFeld(19, 1) = "MILg" 'Neu
				PZFeld(19, 2) = "MILl" 'Neu
				PZFeld(19, 3) = "Milch"
				PZFeld(19, 4) = "Milch"
				PZFeld(19, 5) = "48"

				PZFeld(20, 0) = "35" '(Masch Pk) 
				PZFeld(20, 1) = "HW" 'Neu
				PZFeld(20, 2) = "HW" 'Neu
				PZFeld(20, 3) = "H.-Wasser"
				PZFeld(20, 4) = "H.-Wasser"
				PZFeld(20, 5) = "17"

				PZFeld(21, 0) = "36" '(Masch Pk) 
				PZFeld(21, 1) = "HWg" 'Neu
				PZFeld(21, 2) = "HWl" 'Neu
				PZFeld(21, 3) = "H.-Wasser"
				PZFeld(21, 4) = "H.-Wasser"
				PZFeld(21, 5) = "17"


			End Sub
		End Class

	End Class
End Class
