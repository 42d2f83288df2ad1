' Holds fixed lookup tables of product short codes, with one nested class per variant, each
' filling a two-dimensional string array in its constructor. Each row describes one product in six
' columns: column 0 and column 5 hold numbers stored as text, columns 1 and 2 hold two short
' labels, and columns 3 and 4 hold two names that are equal in every row here. Callers create a
' variant instance and read its public PZFeld array directly. Nothing here searches the arrays, so
' a lookup must scan the rows. Variants differ in which rows exist and in a few values, so row
' indexes and column 0 codes do not carry over between variants.
Partial Public Class HGPZKurzbezeichner

    Partial Public Class Piacere
        Partial Public Class Variante2101

            ''' <summary>
            ''' Builds a fresh array on each construction, so two instances never share rows and
            ''' changing one instance's cells leaves the others unchanged. Every one of the 32 × 6
            ''' cells is assigned below, so after construction no cell of PZFeld is Nothing.
            ''' </summary>
            Public Sub New()
                ' VB upper bounds are inclusive, so (31, 5) gives indexes 0 to 31 for rows (32
                ' rows) and 0 to 5 for columns (six). ReDim without Preserve discards any earlier
                ' contents. Adding a row means raising the first bound first, or the assignment
                ' throws IndexOutOfRangeException.
                ReDim PZFeld(31, 5)

                ' Most rows come in pairs. The even row carries the base labels, and the odd row
                ' after it carries the same names and column 5 value, with the labels changed to
                ' end in "g" (column 1) and "l" (column 2). For example, row 0 has "CAF1"/"COF1"
                ' and row 1 has "CA1g"/"CO1l".
                PZFeld(0, 0) = "15"
                PZFeld(0, 1) = "CAF1"
                PZFeld(0, 2) = "COF1"
                PZFeld(0, 3) = "Kaffee"
                PZFeld(0, 4) = "Kaffee"
                ' Column 5 is equal within each pair, so rows 0 and 1 both hold "13". It is text,
                ' so a numeric comparison needs a conversion first.
                PZFeld(0, 5) = "13"

                ' From row 0 to row 23, column 0 rises by one per row starting at "15", so row 1
                ' holds "16". The values are strings, and ordering them as text would put "9"
                ' after "15". Compare them as numbers or match them exactly.
                PZFeld(1, 0) = "16"
                PZFeld(1, 1) = "CA1g"
                PZFeld(1, 2) = "CO1l"
                PZFeld(1, 3) = "Kaffee"
                PZFeld(1, 4) = "Kaffee"
                PZFeld(1, 5) = "13"

                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "ESP"
                PZFeld(2, 2) = "ESP"
                PZFeld(2, 3) = "Espresso"
                PZFeld(2, 4) = "Espresso"
                ' The same text can appear in different columns. "37" is column 5 of rows 2 and 3
                ' here and column 0 of row 22, so a search must test one chosen column and not any
                ' cell.
                PZFeld(2, 5) = "37"

                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "ESPg"
                PZFeld(3, 2) = "ESPl"
                PZFeld(3, 3) = "Espresso"
                PZFeld(3, 4) = "Espresso"
                PZFeld(3, 5) = "37"

                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "CAP1"
                PZFeld(4, 2) = "CAP1"
                PZFeld(4, 3) = "Cappuccino"
                PZFeld(4, 4) = "Cappuccino"
                PZFeld(4, 5) = "20"

                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "CP1g"
                PZFeld(5, 2) = "CP1l"
                PZFeld(5, 3) = "Cappuccino"
                PZFeld(5, 4) = "Cappuccino"
                PZFeld(5, 5) = "20"

                PZFeld(6, 0) = "21"
                PZFeld(6, 1) = "CAP2"
                PZFeld(6, 2) = "CAP2"
                PZFeld(6, 3) = "Cappuccino"
                PZFeld(6, 4) = "Cappuccino"
                PZFeld(6, 5) = "20"

                PZFeld(7, 0) = "22"
                PZFeld(7, 1) = "CP2g"
                PZFeld(7, 2) = "CP2l"
                PZFeld(7, 3) = "Cappuccino"
                PZFeld(7, 4) = "Cappuccino"
                PZFeld(7, 5) = "20"

                PZFeld(8, 0) = "23"
                PZFeld(8, 1) = "CAL"
                PZFeld(8, 2) = "CAL"
                PZFeld(8, 3) = "Cafe au l."
                PZFeld(8, 4) = "Cafe au l."
                PZFeld(8, 5) = "21"

                PZFeld(9, 0) = "24"
                PZFeld(9, 1) = "CALg"
                PZFeld(9, 2) = "CALl"
                PZFeld(9, 3) = "Cafe au l."
                PZFeld(9, 4) = "Cafe au l."
                PZFeld(9, 5) = "21"

                PZFeld(10, 0) = "25"
                PZFeld(10, 1) = "MAC"
                PZFeld(10, 2) = "MAC"
                PZFeld(10, 3) = "Macchiato"
                PZFeld(10, 4) = "Macchiato"
                PZFeld(10, 5) = "25"

                PZFeld(11, 0) = "26"
                PZFeld(11, 1) = "MACg"
                PZFeld(11, 2) = "MACl"
                PZFeld(11, 3) = "Macchiato"
                PZFeld(11, 4) = "Macchiato"
                PZFeld(11, 5) = "25"

                PZFeld(12, 0) = "27"
                PZFeld(12, 1) = "CHOC"
                PZFeld(12, 2) = "CHOC"
                PZFeld(12, 3) = "Schokolade"
                PZFeld(12, 4) = "Schokolade"
                PZFeld(12, 5) = "15"

                PZFeld(13, 0) = "28"
                PZFeld(13, 1) = "CHOg"
                PZFeld(13, 2) = "CHOl"
                PZFeld(13, 3) = "Schokolade"
                PZFeld(13, 4) = "Schokolade"
                PZFeld(13, 5) = "15"

                PZFeld(14, 0) = "29"
                PZFeld(14, 1) = "COM"
                PZFeld(14, 2) = "COM"
                PZFeld(14, 3) = "ChocoMilk"
                PZFeld(14, 4) = "ChocoMilk"
                PZFeld(14, 5) = "38"

                PZFeld(15, 0) = "30"
                PZFeld(15, 1) = "COMg"
                PZFeld(15, 2) = "COMl"
                PZFeld(15, 3) = "ChocoMilk"
                PZFeld(15, 4) = "ChocoMilk"
                PZFeld(15, 5) = "38"

                PZFeld(16, 0) = "31"
                PZFeld(16, 1) = "ESMA"
                PZFeld(16, 2) = "ESMA"
                PZFeld(16, 3) = "Esp.Macch."
                PZFeld(16, 4) = "Esp.Macch."
                PZFeld(16, 5) = "19"

                PZFeld(17, 0) = "32"
                PZFeld(17, 1) = "ESMg"
                PZFeld(17, 2) = "ESMl"
                PZFeld(17, 3) = "Esp.Macch."
                PZFeld(17, 4) = "Esp.Macch."
                PZFeld(17, 5) = "19"

                ' The two label columns can differ in more than the suffix ("ESCO" against
                ' "EXCO"), so neither label column can be derived from the other; each must be
                ' read from its own column.
                PZFeld(18, 0) = "33"
                PZFeld(18, 1) = "ESCO"
                PZFeld(18, 2) = "EXCO"
                PZFeld(18, 3) = "Esp.Choc"
                PZFeld(18, 4) = "Esp.Choc"
                PZFeld(18, 5) = "39"

                PZFeld(19, 0) = "34"
                PZFeld(19, 1) = "ESCg"
                PZFeld(19, 2) = "EXCl"
                PZFeld(19, 3) = "Esp.Choc"
                PZFeld(19, 4) = "Esp.Choc"
                PZFeld(19, 5) = "39"

                PZFeld(20, 0) = "35"
                ' This row differs from the same row in Variante1101, which has "MIL" and column 5
                ' "48" here instead of "MLT" and "30". Code that looks up column 0 "35" therefore
                ' gets different labels and numbers depending on which variant it was given.
                PZFeld(20, 1) = "MLT"
                PZFeld(20, 2) = "MLT"
                PZFeld(20, 3) = "Milch"
                PZFeld(20, 4) = "Milch"
                PZFeld(20, 5) = "30"

                PZFeld(21, 0) = "36"
                PZFeld(21, 1) = "MLTg"
                PZFeld(21, 2) = "MLTl"
                PZFeld(21, 3) = "Milch"
                PZFeld(21, 4) = "Milch"
                PZFeld(21, 5) = "30"

                PZFeld(22, 0) = "37"
                PZFeld(22, 1) = "AMI"
                PZFeld(22, 2) = "AMI"
                PZFeld(22, 3) = "Americano"
                PZFeld(22, 4) = "Americano"
                PZFeld(22, 5) = "47"

                PZFeld(23, 0) = "38"
                PZFeld(23, 1) = "AMIg"
                PZFeld(23, 2) = "AMIl"
                PZFeld(23, 3) = "Americano"
                PZFeld(23, 4) = "Americano"
                PZFeld(23, 5) = "47"

                ' Column 0 jumps from "38" in row 23 to "41" here, so from this row on the code is
                ' no longer row index + 15. Code "41" is found at row 24, not row 26. Find rows by
                ' matching the value, not by arithmetic on the code.
                PZFeld(24, 0) = "41"
                PZFeld(24, 1) = "HW"
                PZFeld(24, 2) = "HW"
                PZFeld(24, 3) = "H.-Wasser"
                PZFeld(24, 4) = "H.-Wasser"
                PZFeld(24, 5) = "17"

                ' Rows 24 and 25 have no "g"/"l" partner. Two single rows keep the pairing
                ' aligned, so the pairs after them again start on even indexes (26/27, 28/29,
                ' 30/31).
                PZFeld(25, 0) = "42"
                PZFeld(25, 1) = "DPF"
                PZFeld(25, 2) = "DPF"
                PZFeld(25, 3) = "Dampfausg."
                PZFeld(25, 4) = "Dampfausg."
                PZFeld(25, 5) = "52"

                PZFeld(26, 0) = "43"
                PZFeld(26, 1) = "DOPI"
                PZFeld(26, 2) = "DOPI"
                PZFeld(26, 3) = "Doppio"
                PZFeld(26, 4) = "Doppio"
                PZFeld(26, 5) = "22"

                ' In this row, and in rows 29 and 31, columns 1 and 2 hold the same text ending in
                ' "g". Reading either column for these rows gives the same label.
                PZFeld(27, 0) = "44"
                PZFeld(27, 1) = "DOPIg"
                PZFeld(27, 2) = "DOPIg"
                PZFeld(27, 3) = "Doppio"
                PZFeld(27, 4) = "Doppio"
                PZFeld(27, 5) = "22"

                PZFeld(28, 0) = "45"
                PZFeld(28, 1) = "LUN"
                PZFeld(28, 2) = "LUN"
                PZFeld(28, 3) = "Lungo"
                PZFeld(28, 4) = "Lungo"
                PZFeld(28, 5) = "29"

                PZFeld(29, 0) = "46"
                PZFeld(29, 1) = "LUNg"
                PZFeld(29, 2) = "LUNg"
                PZFeld(29, 3) = "Lungo"
                PZFeld(29, 4) = "Lungo"
                PZFeld(29, 5) = "29"

                PZFeld(30, 0) = "47"
                PZFeld(30, 1) = "RIS"
                PZFeld(30, 2) = "RIS"
                PZFeld(30, 3) = "Ristretto"
                PZFeld(30, 4) = "Ristretto"
                ' Row 31 is the last index that ReDim PZFeld(31, 5) allows. The constructor ends
                ' with the array completely filled.
                PZFeld(30, 5) = "40"

                PZFeld(31, 0) = "48"
                PZFeld(31, 1) = "RISg"
                PZFeld(31, 2) = "RISg"
                PZFeld(31, 3) = "Ristretto"
                PZFeld(31, 4) = "Ristretto"
                PZFeld(31, 5) = "40"
            End Sub
        End Class

        ''' <summary>
        ''' A variant with its own public array fields and the same six-column row layout as
        ''' Variante2101. Callers can read, overwrite or replace the arrays after construction.
        ''' </summary>
        Public Class Variante1101
            ''' <summary>
            ''' Indexed as (row, column). The constructor below sizes it to 32 rows of six columns.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Has the same two-dimensional string type as PZFeld. The constructor below assigns
            ''' only PZFeld.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

            Public Sub New()
                ' Same bounds as Variante2101: 32 rows and six columns, all assigned below, with
                ' each call building a new array.
                ReDim PZFeld(31, 5)

                ' Rows 0 to 19 and 22 to 31 hold the same values as in Variante2101. Only rows 20
                ' and 21 differ, so a change meant for both variants has to be made in both
                ' constructors.
                PZFeld(0, 0) = "15"
                PZFeld(0, 1) = "CAF1"
                PZFeld(0, 2) = "COF1"
                PZFeld(0, 3) = "Kaffee"
                PZFeld(0, 4) = "Kaffee"
                PZFeld(0, 5) = "13"

                PZFeld(1, 0) = "16"
                PZFeld(1, 1) = "CA1g"
                PZFeld(1, 2) = "CO1l"
                PZFeld(1, 3) = "Kaffee"
                PZFeld(1, 4) = "Kaffee"
                PZFeld(1, 5) = "13"

                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "ESP"
                PZFeld(2, 2) = "ESP"
                PZFeld(2, 3) = "Espresso"
                PZFeld(2, 4) = "Espresso"
                PZFeld(2, 5) = "37"

                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "ESPg"
                PZFeld(3, 2) = "ESPl"
                PZFeld(3, 3) = "Espresso"
                PZFeld(3, 4) = "Espresso"
                PZFeld(3, 5) = "37"

                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "CAP1"
                PZFeld(4, 2) = "CAP1"
                PZFeld(4, 3) = "Cappuccino"
                PZFeld(4, 4) = "Cappuccino"
                PZFeld(4, 5) = "20"

                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "CP1g"
                PZFeld(5, 2) = "CP1l"
                PZFeld(5, 3) = "Cappuccino"
                PZFeld(5, 4) = "Cappuccino"
                PZFeld(5, 5) = "20"

                PZFeld(6, 0) = "21"
                PZFeld(6, 1) = "CAP2"
                PZFeld(6, 2) = "CAP2"
                PZFeld(6, 3) = "Cappuccino"
                PZFeld(6, 4) = "Cappuccino"
                PZFeld(6, 5) = "20"

                PZFeld(7, 0) = "22"
                PZFeld(7, 1) = "CP2g"
                PZFeld(7, 2) = "CP2l"
                PZFeld(7, 3) = "Cappuccino"
                PZFeld(7, 4) = "Cappuccino"
                PZFeld(7, 5) = "20"

                PZFeld(8, 0) = "23"
                PZFeld(8, 1) = "CAL"
                PZFeld(8, 2) = "CAL"
                PZFeld(8, 3) = "Cafe au l."
                PZFeld(8, 4) = "Cafe au l."
                PZFeld(8, 5) = "21"

                PZFeld(9, 0) = "24"
                PZFeld(9, 1) = "CALg"
                PZFeld(9, 2) = "CALl"
                PZFeld(9, 3) = "Cafe au l."
                PZFeld(9, 4) = "Cafe au l."
                PZFeld(9, 5) = "21"

                PZFeld(10, 0) = "25"
                PZFeld(10, 1) = "MAC"
                PZFeld(10, 2) = "MAC"
                PZFeld(10, 3) = "Macchiato"
                PZFeld(10, 4) = "Macchiato"
                PZFeld(10, 5) = "25"

                PZFeld(11, 0) = "26"
                PZFeld(11, 1) = "MACg"
                PZFeld(11, 2) = "MACl"
                PZFeld(11, 3) = "Macchiato"
                PZFeld(11, 4) = "Macchiato"
                PZFeld(11, 5) = "25"

                PZFeld(12, 0) = "27"
                PZFeld(12, 1) = "CHOC"
                PZFeld(12, 2) = "CHOC"
                PZFeld(12, 3) = "Schokolade"
                PZFeld(12, 4) = "Schokolade"
                PZFeld(12, 5) = "15"

                PZFeld(13, 0) = "28"
                PZFeld(13, 1) = "CHOg"
                PZFeld(13, 2) = "CHOl"
                PZFeld(13, 3) = "Schokolade"
                PZFeld(13, 4) = "Schokolade"
                PZFeld(13, 5) = "15"

                PZFeld(14, 0) = "29"
                PZFeld(14, 1) = "COM"
                PZFeld(14, 2) = "COM"
                PZFeld(14, 3) = "ChocoMilk"
                PZFeld(14, 4) = "ChocoMilk"
                PZFeld(14, 5) = "38"

                PZFeld(15, 0) = "30"
                PZFeld(15, 1) = "COMg"
                PZFeld(15, 2) = "COMl"
                PZFeld(15, 3) = "ChocoMilk"
                PZFeld(15, 4) = "ChocoMilk"
                PZFeld(15, 5) = "38"

                PZFeld(16, 0) = "31"
                PZFeld(16, 1) = "ESMA"
                PZFeld(16, 2) = "ESMA"
                PZFeld(16, 3) = "Esp.Macch."
                PZFeld(16, 4) = "Esp.Macch."
                PZFeld(16, 5) = "19"

                PZFeld(17, 0) = "32"
                PZFeld(17, 1) = "ESMg"
                PZFeld(17, 2) = "ESMl"
                PZFeld(17, 3) = "Esp.Macch."
                PZFeld(17, 4) = "Esp.Macch."
                PZFeld(17, 5) = "19"

                PZFeld(18, 0) = "33"
                PZFeld(18, 1) = "ESCO"
                PZFeld(18, 2) = "EXCO"
                PZFeld(18, 3) = "Esp.Choc"
                PZFeld(18, 4) = "Esp.Choc"
                PZFeld(18, 5) = "39"

                PZFeld(19, 0) = "34"
                PZFeld(19, 1) = "ESCg"
                PZFeld(19, 2) = "EXCl"
                PZFeld(19, 3) = "Esp.Choc"
                PZFeld(19, 4) = "Esp.Choc"
                PZFeld(19, 5) = "39"

                ' Here the pair uses the labels "MIL"/"MILl" and column 5 "48". Column 0 ("35",
                ' "36") and the names match Variante2101, so only the labels and column 5 value
                ' tell the variants apart for this code.
                PZFeld(20, 0) = "35"
                PZFeld(20, 1) = "MIL"
                PZFeld(20, 2) = "MIL"
                PZFeld(20, 3) = "Milch"
                PZFeld(20, 4) = "Milch"
                PZFeld(20, 5) = "48"

                PZFeld(21, 0) = "36"
                PZFeld(21, 1) = "MILg"
                PZFeld(21, 2) = "MILl"
                PZFeld(21, 3) = "Milch"
                PZFeld(21, 4) = "Milch"
                PZFeld(21, 5) = "48"

                PZFeld(22, 0) = "37"
                PZFeld(22, 1) = "AMI"
                PZFeld(22, 2) = "AMI"
                PZFeld(22, 3) = "Americano"
                PZFeld(22, 4) = "Americano"
                PZFeld(22, 5) = "47"

                PZFeld(23, 0) = "38"
                PZFeld(23, 1) = "AMIg"
                PZFeld(23, 2) = "AMIl"
                PZFeld(23, 3) = "Americano"
                PZFeld(23, 4) = "Americano"
                PZFeld(23, 5) = "47"

                PZFeld(24, 0) = "41"
                PZFeld(24, 1) = "HW"
                PZFeld(24, 2) = "HW"
                PZFeld(24, 3) = "H.-Wasser"
                PZFeld(24, 4) = "H.-Wasser"
                PZFeld(24, 5) = "17"

                PZFeld(25, 0) = "42"
                PZFeld(25, 1) = "DPF"
                PZFeld(25, 2) = "DPF"
                PZFeld(25, 3) = "Dampfausg."
                PZFeld(25, 4) = "Dampfausg."
                PZFeld(25, 5) = "52"

                PZFeld(26, 0) = "43"
                PZFeld(26, 1) = "DOPI"
                PZFeld(26, 2) = "DOPI"
                PZFeld(26, 3) = "Doppio"
                PZFeld(26, 4) = "Doppio"
                PZFeld(26, 5) = "22"

                PZFeld(27, 0) = "44"
                PZFeld(27, 1) = "DOPIg"
                PZFeld(27, 2) = "DOPIg"
                PZFeld(27, 3) = "Doppio"
                PZFeld(27, 4) = "Doppio"
                PZFeld(27, 5) = "22"

                PZFeld(28, 0) = "45"
                PZFeld(28, 1) = "LUN"
                PZFeld(28, 2) = "LUN"
                PZFeld(28, 3) = "Lungo"
                PZFeld(28, 4) = "Lungo"
                PZFeld(28, 5) = "29"

                PZFeld(29, 0) = "46"
                PZFeld(29, 1) = "LUNg"
                PZFeld(29, 2) = "LUNg"
                PZFeld(29, 3) = "Lungo"
                PZFeld(29, 4) = "Lungo"
                PZFeld(29, 5) = "29"

                PZFeld(30, 0) = "47"
                PZFeld(30, 1) = "RIS"
                PZFeld(30, 2) = "RIS"
                PZFeld(30, 3) = "Ristretto"
                PZFeld(30, 4) = "Ristretto"
                PZFeld(30, 5) = "40"

                PZFeld(31, 0) = "48"
                PZFeld(31, 1) = "RISg"
                PZFeld(31, 2) = "RISg"
                PZFeld(31, 3) = "Ristretto"
                PZFeld(31, 4) = "Ristretto"
                PZFeld(31, 5) = "40"
            End Sub
        End Class

        ''' <summary>
        ''' A variant whose table is two rows longer than the others. A new pair is inserted at rows
        ''' 22 and 23, and every later row moves down two indexes. Its column 0 codes run without a
        ''' gap from "15" to "48".
        ''' </summary>
        Public Class Variante2102
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            Public Sub New()
                ' (33, 5) gives 34 rows of six columns, two more than the other variants. Code
                ' that assumes 32 rows, or takes the row count from one variant and uses it for
                ' another, would miss or overrun rows here.
                ReDim PZFeld(33, 5)

                PZFeld(0, 0) = "15"
                PZFeld(0, 1) = "CAF1"
                PZFeld(0, 2) = "COF1"
                PZFeld(0, 3) = "Kaffee"
                PZFeld(0, 4) = "Kaffee"
                PZFeld(0, 5) = "13"

                PZFeld(1, 0) = "16"
                PZFeld(1, 1) = "CA1g"
                PZFeld(1, 2) = "CO1l"
                PZFeld(1, 3) = "Kaffee"
                PZFeld(1, 4) = "Kaffee"
                PZFeld(1, 5) = "13"

                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "ESP"
                PZFeld(2, 2) = "ESP"
                PZFeld(2, 3) = "Espresso"
                PZFeld(2, 4) = "Espresso"
                PZFeld(2, 5) = "37"

                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "ESPg"
                PZFeld(3, 2) = "ESPl"
                PZFeld(3, 3) = "Espresso"
                PZFeld(3, 4) = "Espresso"
                PZFeld(3, 5) = "37"

                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "CAP1"
                PZFeld(4, 2) = "CAP1"
                PZFeld(4, 3) = "Cappuccino"
                PZFeld(4, 4) = "Cappuccino"
                PZFeld(4, 5) = "20"

                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "CP1g"
                PZFeld(5, 2) = "CP1l"
                PZFeld(5, 3) = "Cappuccino"
                PZFeld(5, 4) = "Cappuccino"
                PZFeld(5, 5) = "20"

                PZFeld(6, 0) = "21"
                PZFeld(6, 1) = "CAP2"
                PZFeld(6, 2) = "CAP2"
                PZFeld(6, 3) = "Cappuccino"
                PZFeld(6, 4) = "Cappuccino"
                PZFeld(6, 5) = "20"

                PZFeld(7, 0) = "22"
                PZFeld(7, 1) = "CP2g"
                PZFeld(7, 2) = "CP2l"
                PZFeld(7, 3) = "Cappuccino"
                PZFeld(7, 4) = "Cappuccino"
                PZFeld(7, 5) = "20"

                PZFeld(8, 0) = "23"
                PZFeld(8, 1) = "CAL"
                PZFeld(8, 2) = "CAL"
                PZFeld(8, 3) = "Cafe au l."
                PZFeld(8, 4) = "Cafe au l."
                PZFeld(8, 5) = "21"

                PZFeld(9, 0) = "24"
                PZFeld(9, 1) = "CALg"
                PZFeld(9, 2) = "CALl"
                PZFeld(9, 3) = "Cafe au l."
                PZFeld(9, 4) = "Cafe au l."
                PZFeld(9, 5) = "21"

                PZFeld(10, 0) = "25"
                PZFeld(10, 1) = "MAC"
                PZFeld(10, 2) = "MAC"
                PZFeld(10, 3) = "Macchiato"
                PZFeld(10, 4) = "Macchiato"
                PZFeld(10, 5) = "25"

                PZFeld(11, 0) = "26"
                PZFeld(11, 1) = "MACg"
                PZFeld(11, 2) = "MACl"
                PZFeld(11, 3) = "Macchiato"
                PZFeld(11, 4) = "Macchiato"
                PZFeld(11, 5) = "25"

                PZFeld(12, 0) = "27"
                PZFeld(12, 1) = "CHOC"
                PZFeld(12, 2) = "CHOC"
                PZFeld(12, 3) = "Schokolade"
                PZFeld(12, 4) = "Schokolade"
                PZFeld(12, 5) = "15"

                PZFeld(13, 0) = "28"
                PZFeld(13, 1) = "CHOg"
                PZFeld(13, 2) = "CHOl"
                PZFeld(13, 3) = "Schokolade"
                PZFeld(13, 4) = "Schokolade"
                PZFeld(13, 5) = "15"

                PZFeld(14, 0) = "29"
                PZFeld(14, 1) = "COM"
                PZFeld(14, 2) = "COM"
                PZFeld(14, 3) = "ChocoMilk"
                PZFeld(14, 4) = "ChocoMilk"
                PZFeld(14, 5) = "38"

                PZFeld(15, 0) = "30"
                PZFeld(15, 1) = "COMg"
                PZFeld(15, 2) = "COMl"
                PZFeld(15, 3) = "ChocoMilk"
                PZFeld(15, 4) = "ChocoMilk"
                PZFeld(15, 5) = "38"

                PZFeld(16, 0) = "31"
                PZFeld(16, 1) = "ESMA"
                PZFeld(16, 2) = "ESMA"
                PZFeld(16, 3) = "Esp.Macch."
                PZFeld(16, 4) = "Esp.Macch."
                PZFeld(16, 5) = "19"

                PZFeld(17, 0) = "32"
                PZFeld(17, 1) = "ESMg"
                PZFeld(17, 2) = "ESMl"
                PZFeld(17, 3) = "Esp.Macch."
                PZFeld(17, 4) = "Esp.Macch."
                PZFeld(17, 5) = "19"

                PZFeld(18, 0) = "33"
                PZFeld(18, 1) = "ESCO"
                PZFeld(18, 2) = "EXCO"
                PZFeld(18, 3) = "Esp.Choc"
                PZFeld(18, 4) = "Esp.Choc"
                PZFeld(18, 5) = "39"

                PZFeld(19, 0) = "34"
                PZFeld(19, 1) = "ESCg"
                PZFeld(19, 2) = "EXCl"
                PZFeld(19, 3) = "Esp.Choc"
                PZFeld(19, 4) = "Esp.Choc"
                PZFeld(19, 5) = "39"

                ' Rows 20 and 21 follow Variante1101 ("MIL", column 5 "48") rather than
                ' Variante2101.
                PZFeld(20, 0) = "35"
                PZFeld(20, 1) = "MIL"
                PZFeld(20, 2) = "MIL"
                PZFeld(20, 3) = "Milch"
                PZFeld(20, 4) = "Milch"
                PZFeld(20, 5) = "48"

                PZFeld(21, 0) = "36"
                PZFeld(21, 1) = "MILg"
                PZFeld(21, 2) = "MILl"
                PZFeld(21, 3) = "Milch"
                PZFeld(21, 4) = "Milch"
                PZFeld(21, 5) = "48"

                ' In this variant, column 0 "37" belongs to this inserted row, while in the other
                ' variants the same code belongs to the "AMI" row. A code is only meaningful
                ' together with the variant it came from.
                PZFeld(22, 0) = "37"
                PZFeld(22, 1) = "UNI1"
                PZFeld(22, 2) = "UNI1"
                PZFeld(22, 3) = "Vanillem."
                PZFeld(22, 4) = "Vanillem."
                PZFeld(22, 5) = "32"

                PZFeld(23, 0) = "38"
                ' As in the "DOPIg" rows, both label columns hold the same "g" text here, so the
                ' "l" form used by most second rows does not occur in this pair.
                PZFeld(23, 1) = "UI1g"
                PZFeld(23, 2) = "UI1g"
                PZFeld(23, 3) = "Vanillem."
                PZFeld(23, 4) = "Vanillem."
                PZFeld(23, 5) = "32"

                ' The inserted pair pushes this row to code "39" and index 24, compared with "37"
                ' at index 22 in the other variants. Code "39" does not occur in the other variant
                ' tables.
                PZFeld(24, 0) = "39"
                PZFeld(24, 1) = "AMI"
                PZFeld(24, 2) = "AMI"
                PZFeld(24, 3) = "Americano"
                PZFeld(24, 4) = "Americano"
                PZFeld(24, 5) = "47"

                PZFeld(25, 0) = "40"
                PZFeld(25, 1) = "AMIg"
                PZFeld(25, 2) = "AMIl"
                PZFeld(25, 3) = "Americano"
                PZFeld(25, 4) = "Americano"
                PZFeld(25, 5) = "47"

                ' From here on, column 0 codes match Variante2101 from row 24 onward, but each
                ' sits two indexes later. For example, "41" is at row 26 here and at row 24 there.
                PZFeld(26, 0) = "41"
                PZFeld(26, 1) = "HW"
                PZFeld(26, 2) = "HW"
                PZFeld(26, 3) = "H.-Wasser"
                PZFeld(26, 4) = "H.-Wasser"
                PZFeld(26, 5) = "17"

                PZFeld(27, 0) = "42"
                PZFeld(27, 1) = "DPF"
                PZFeld(27, 2) = "DPF"
                PZFeld(27, 3) = "Dampfausg."
                PZFeld(27, 4) = "Dampfausg."
                PZFeld(27, 5) = "52"

                PZFeld(28, 0) = "43"
                PZFeld(28, 1) = "DOPI"
                PZFeld(28, 2) = "DOPI"
                PZFeld(28, 3) = "Doppio"
                PZFeld(28, 4) = "Doppio"
                PZFeld(28, 5) = "22"

                PZFeld(29, 0) = "44"
                PZFeld(29, 1) = "DOPIg"
                PZFeld(29, 2) = "DOPIg"
                PZFeld(29, 3) = "Doppio"
                PZFeld(29, 4) = "Doppio"
                PZFeld(29, 5) = "22"

                PZFeld(30, 0) = "45"
                PZFeld(30, 1) = "LUN"
                PZFeld(30, 2) = "LUN"
                PZFeld(30, 3) = "Lungo"
                PZFeld(30, 4) = "Lungo"
                PZFeld(30, 5) = "29"

                PZFeld(31, 0) = "46"
                PZFeld(31, 1) = "LUNg"
                PZFeld(31, 2) = "LUNg"
                PZFeld(31, 3) = "Lungo"
                PZFeld(31, 4) = "Lungo"
                PZFeld(31, 5) = "29"

                PZFeld(32, 0) = "47"
                PZFeld(32, 1) = "RIS"
                PZFeld(32, 2) = "RIS"
                PZFeld(32, 3) = "Ristretto"
                PZFeld(32, 4) = "Ristretto"
                PZFeld(32, 5) = "40"

                ' Row 33 is the last index allowed by ReDim PZFeld(33, 5), and it holds code "48",
                ' like the last row of the other variants.
                PZFeld(33, 0) = "48"
                PZFeld(33, 1) = "RISg"
                PZFeld(33, 2) = "RISg"
                PZFeld(33, 3) = "Ristretto"
                PZFeld(33, 4) = "Ristretto"
                PZFeld(33, 5) = "40"
            End Sub
        End Class

        Partial Public Class Variante2103
            ''' <summary>
            ''' Has the same (row, column) string layout as the PZFeld fields of the other variants,
            ''' and is read directly by callers.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Declared with the same two-dimensional string type as PZFeld, as in Variante1101 and
            ''' Variante2102.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

        End Class
    End Class
End Class
