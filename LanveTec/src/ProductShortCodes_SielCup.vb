' Holds fixed string tables for one machine catalog: a shared selection table listing sixteen cup
' shafts and a stick, and a Variante2 class whose constructor fills an eight-row product table.
' The rows use the same six-column layout as the other catalogs: key text in column 0, short codes
' in columns 1 and 2, long texts in columns 3 and 4, and a numeric string in column 5. Callers
' find a row by matching column 0, not by its position.
Partial Public Class HGPZKurzbezeichner
	Public Class SielCup

		Public Const MAXANZMOTORE As Byte = 18

		''' <summary>
		''' Keys run "1" to "14" and then "80" to "82", so rows 14 to 16 hold keys 80 to 82. All
		''' sixteen cup shaft rows share "78" in column 5, so that column cannot tell one shaft from
		''' another.
		''' </summary>
		Public Shared SelectionTable As String(,) = {
			{"1", "BE1", "BE1", "Becherschacht1", "Cup shaft 1", "78"},
			{"2", "BE2", "BE2", "Becherschacht2", "Cup shaft 2", "78"},
			{"3", "BE3", "BE3", "Becherschacht3", "Cup shaft 3", "78"},
			{"4", "BE4", "BE4", "Becherschacht4", "Cup shaft 4", "78"},
			{"5", "BE5", "BE5", "Becherschacht5", "Cup shaft 5", "78"},
			{"6", "BE6", "BE6", "Becherschacht6", "Cup shaft 6", "78"},
			{"7", "BE7", "BE7", "Becherschacht7", "Cup shaft 7", "78"},
			{"8", "BE8", "BE8", "Becherschacht8", "Cup shaft 8", "78"},
			{"9", "BE9", "BE9", "Becherschacht9", "Cup shaft 9", "78"},
			{"10", "BE10", "BE10", "Becherschacht10", "Cup shaft 10", "78"},
			{"11", "BE11", "BE11", "Becherschacht11", "Cup shaft 11", "78"},
			{"12", "BE12", "BE12", "Becherschacht12", "Cup shaft 12", "78"},
			{"13", "BE13", "BE13", "Becherschacht13", "Cup shaft 13", "78"},
			{"14", "BE14", "BE14", "Becherschacht14", "Cup shaft 14", "78"},
			{"80", "BE15", "BE15", "Becherschacht15", "Cup shaft 15", "78"},
			{"81", "BE16", "BE16", "Becherschacht16", "Cup shaft 16", "78"},
			{"82", "STK", "STK", "Stick", "Stick", "5"}
			}

		Public Class Variante2

			Public PZFeld(,) As String
			Public PZFeld_Kalt(,) As String

			Sub New()

				' Because bounds are inclusive, this allocates 8 rows by 6 columns. Rows 0 to 7
				' below fill it exactly, with keys 15 to 22 in order.
				ReDim PZFeld(7, 5)

				PZFeld(0, 0) = "15" '(Masch Pk)
				PZFeld(0, 1) = "Lang" 'Neu
				PZFeld(0, 2) = "Long" 'Neu
				PZFeld(0, 3) = "Lang"
				PZFeld(0, 4) = "Lang"
				PZFeld(0, 5) = "13"

				PZFeld(1, 0) = "16" '(Masch Pk) 
				PZFeld(1, 1) = "Reg" 'Neu
				PZFeld(1, 2) = "Reg" 'Neu
				PZFeld(1, 3) = "Regulär"
				PZFeld(1, 4) = "Regulär"
				PZFeld(1, 5) = "13"

				PZFeld(2, 0) = "17" '(Masch Pk)
				PZFeld(2, 1) = "Spez" 'Neu
				PZFeld(2, 2) = "Spec" 'Neu
				PZFeld(2, 3) = "Spezial"
				PZFeld(2, 4) = "Spezial"
				PZFeld(2, 5) = "13"

				PZFeld(3, 0) = "18" '(Masch Pk) 
				PZFeld(3, 1) = "Mittel" 'Neu
				PZFeld(3, 2) = "Midle" 'Neu
				PZFeld(3, 3) = "Mittel"
				PZFeld(3, 4) = "Mittel"
				PZFeld(3, 5) = "13"

				PZFeld(4, 0) = "19" '(Masch Pk)
				PZFeld(4, 1) = "Kurz" 'Neu
				PZFeld(4, 2) = "Short" 'Neu
				PZFeld(4, 3) = "Kurz"
				PZFeld(4, 4) = "Kurz"
				PZFeld(4, 5) = "13"

				PZFeld(5, 0) = "20" '(Masch Pk)
				PZFeld(5, 1) = "XKurz" 'Neu
				PZFeld(5, 2) = "XShort" 'Neu
				PZFeld(5, 3) = "extra Kurz"
				PZFeld(5, 4) = "extra Kurz"
				PZFeld(5, 5) = "13"


				PZFeld(6, 0) = "21" '(Masch Pk)
				PZFeld(6, 1) = "EspLang" 'Neu
				PZFeld(6, 2) = "EspLong" 'Neu
				PZFeld(6, 3) = "Espresso Lang"
				PZFeld(6, 4) = "Espresso Lang"
				PZFeld(6, 5) = "13"

				PZFeld(7, 0) = "22" '(Masch Pk)
				PZFeld(7, 1) = "EspKurz" 'Neu
				PZFeld(7, 2) = "EspShort" 'Neu
				PZFeld(7, 3) = "Espresso Short"
				PZFeld(7, 4) = "Espresso Short"
				PZFeld(7, 5) = "13"

			End Sub

		End Class

	End Class
End Class
