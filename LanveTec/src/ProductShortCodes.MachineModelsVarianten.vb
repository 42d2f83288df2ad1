' Builds, for each of three machine variants, fixed string tables in which every row holds a
' number, two short codes, a name and a second number. Each variant class fills two six-column
' arrays in its constructor: PZFeld holds the main rows and PZFeld_Kalt holds two more. No value
' is computed. Every entry is a literal, so each new instance holds the same data, and callers
' read it by row and column once construction is done. The nested machine class adds only a Byte
' constant.
Partial Public Class HGPZKurzbezeichner

    Partial Public Class MachineModels

        Partial Public Class Variante6405

            ''' <summary>
            ''' Only this constructor puts values into the tables, so callers must construct before
            ''' reading. Each ReDim allocates a fresh array without Preserve, so each instance gets
            ''' its own arrays and any earlier contents are dropped.
            ''' </summary>
            Public Sub New()
                ' Upper bounds 48 and 5 give 49 rows by 6 columns, which is 294 elements. To add a
                ' row, raise the first bound first, or the new assignment throws
                ' IndexOutOfRangeException. Column 0 here uses each value from 15 to 63 once, but
                ' not in row order, so a row index can't be worked out from column 0 by
                ' subtraction.
                ReDim PZFeld(48, 5)

                '*KURZBEZEICHNER (EWA)
                Me.PZFeld(0, 0) = "15"
                ' Columns 1 and 2 hold two short codes that may differ, as "CAF1" and "COF1" do
                ' here. Columns 3 and 4 hold identical name text in every row of all three tables.
                Me.PZFeld(0, 1) = "CAF1"
                Me.PZFeld(0, 2) = "COF1"
                Me.PZFeld(0, 3) = "Kaffee"
                Me.PZFeld(0, 4) = "Kaffee"
                ' Column 5 follows the name in column 3 in every table, with one exception: the
                ' two Kaffee pairs carry "13" and "14". For example, Espresso rows always carry
                ' "37".
                Me.PZFeld(0, 5) = "13"

                Me.PZFeld(1, 0) = "16"
                ' Most entries come as two adjacent rows that share columns 3 to 5. The second
                ' row's codes end in "g" and "l". Row 1 is the partner of row 0.
                Me.PZFeld(1, 1) = "CA1g"
                Me.PZFeld(1, 2) = "CO1l"
                Me.PZFeld(1, 3) = "Kaffee"
                Me.PZFeld(1, 4) = "Kaffee"
                Me.PZFeld(1, 5) = "13"

                Me.PZFeld(2, 0) = "17"
                ' Here the suffixed Espresso row comes first ("ESPg" at row 2, "ESP" at row 3),
                ' the reverse of the other pairs. The plain code does not always come before its
                ' partner.
                Me.PZFeld(2, 1) = "ESPg"
                Me.PZFeld(2, 2) = "ESPl"
                Me.PZFeld(2, 3) = "Espresso"
                Me.PZFeld(2, 4) = "Espresso"
                Me.PZFeld(2, 5) = "37"

                Me.PZFeld(3, 0) = "18"
                Me.PZFeld(3, 1) = "ESP"
                Me.PZFeld(3, 2) = "ESP"
                Me.PZFeld(3, 3) = "Espresso"
                Me.PZFeld(3, 4) = "Espresso"
                Me.PZFeld(3, 5) = "37"

                Me.PZFeld(4, 0) = "19"
                Me.PZFeld(4, 1) = "CAF2"
                Me.PZFeld(4, 2) = "COF2"
                Me.PZFeld(4, 3) = "Kaffee"
                Me.PZFeld(4, 4) = "Kaffee"
                ' This row has the same name as rows 0 and 1 but a different column 5 value.
                ' Column 5 therefore can't be taken from the name alone for Kaffee.
                Me.PZFeld(4, 5) = "14"

                Me.PZFeld(5, 0) = "20"
                Me.PZFeld(5, 1) = "CA2g"
                Me.PZFeld(5, 2) = "CO2l"
                Me.PZFeld(5, 3) = "Kaffee"
                Me.PZFeld(5, 4) = "Kaffee"
                Me.PZFeld(5, 5) = "14"

                Me.PZFeld(6, 0) = "21"
                Me.PZFeld(6, 1) = "CAL"
                Me.PZFeld(6, 2) = "CAL"
                Me.PZFeld(6, 3) = "Cafe au l."
                Me.PZFeld(6, 4) = "Cafe au l."
                Me.PZFeld(6, 5) = "21"

                Me.PZFeld(7, 0) = "22"
                Me.PZFeld(7, 1) = "CALg"
                Me.PZFeld(7, 2) = "CALl"
                Me.PZFeld(7, 3) = "Cafe au l."
                Me.PZFeld(7, 4) = "Cafe au l."
                Me.PZFeld(7, 5) = "21"

                Me.PZFeld(8, 0) = "23"
                Me.PZFeld(8, 1) = "CAP1"
                Me.PZFeld(8, 2) = "CAP1"
                ' Four Cappuccino pairs, CAP1 through CP4g in rows 8 to 15, all carry "20" in
                ' column 5. Only their codes and column 0 values tell them apart.
                Me.PZFeld(8, 3) = "Cappuccino"
                Me.PZFeld(8, 4) = "Cappuccino"
                Me.PZFeld(8, 5) = "20"

                Me.PZFeld(9, 0) = "24"
                Me.PZFeld(9, 1) = "CP1g"
                Me.PZFeld(9, 2) = "CP1l"
                Me.PZFeld(9, 3) = "Cappuccino"
                Me.PZFeld(9, 4) = "Cappuccino"
                Me.PZFeld(9, 5) = "20"

                Me.PZFeld(10, 0) = "25"
                Me.PZFeld(10, 1) = "CAP2"
                Me.PZFeld(10, 2) = "CAP2"
                Me.PZFeld(10, 3) = "Cappuccino"
                Me.PZFeld(10, 4) = "Cappuccino"
                Me.PZFeld(10, 5) = "20"

                Me.PZFeld(11, 0) = "26"
                Me.PZFeld(11, 1) = "CP2g"
                Me.PZFeld(11, 2) = "CP2l"
                Me.PZFeld(11, 3) = "Cappuccino"
                Me.PZFeld(11, 4) = "Cappuccino"
                Me.PZFeld(11, 5) = "20"

                Me.PZFeld(12, 0) = "27"
                Me.PZFeld(12, 1) = "CAP3"
                Me.PZFeld(12, 2) = "CAP3"
                Me.PZFeld(12, 3) = "Cappuccino"
                Me.PZFeld(12, 4) = "Cappuccino"
                Me.PZFeld(12, 5) = "20"

                Me.PZFeld(13, 0) = "28"
                Me.PZFeld(13, 1) = "CP3g"
                Me.PZFeld(13, 2) = "CP3l"
                Me.PZFeld(13, 3) = "Cappuccino"
                Me.PZFeld(13, 4) = "Cappuccino"
                Me.PZFeld(13, 5) = "20"

                Me.PZFeld(14, 0) = "52"
                ' Column 0 jumps from "28" to "52" here and returns to "29" at row 16. The column
                ' stays unique but is not ascending.
                Me.PZFeld(14, 1) = "CAP4"
                Me.PZFeld(14, 2) = "CAP4"
                Me.PZFeld(14, 3) = "Cappuccino"
                Me.PZFeld(14, 4) = "Cappuccino"
                Me.PZFeld(14, 5) = "20"

                Me.PZFeld(15, 0) = "53"
                Me.PZFeld(15, 1) = "CP4g"
                Me.PZFeld(15, 2) = "CP4l"
                Me.PZFeld(15, 3) = "Cappuccino"
                Me.PZFeld(15, 4) = "Cappuccino"
                Me.PZFeld(15, 5) = "20"

                Me.PZFeld(16, 0) = "29"
                Me.PZFeld(16, 1) = "ESCO"
                ' The two code columns can differ in letters as well as suffix: "ESCO" against
                ' "EXCO", and "ESCg" against "EXCl" in the next row. Each code column must be read
                ' on its own rather than derived from the other.
                Me.PZFeld(16, 2) = "EXCO"
                Me.PZFeld(16, 3) = "Esp.Choc"
                Me.PZFeld(16, 4) = "Esp.Choc"
                Me.PZFeld(16, 5) = "39"

                Me.PZFeld(17, 0) = "30"
                Me.PZFeld(17, 1) = "ESCg"
                Me.PZFeld(17, 2) = "EXCl"
                Me.PZFeld(17, 3) = "Esp.Choc"
                Me.PZFeld(17, 4) = "Esp.Choc"
                Me.PZFeld(17, 5) = "39"

                Me.PZFeld(18, 0) = "31"
                Me.PZFeld(18, 1) = "ESC2"
                Me.PZFeld(18, 2) = "EXC2"
                Me.PZFeld(18, 3) = "Esp.Choc"
                Me.PZFeld(18, 4) = "Esp.Choc"
                Me.PZFeld(18, 5) = "39"

                Me.PZFeld(19, 0) = "32"
                Me.PZFeld(19, 1) = "ES2g"
                Me.PZFeld(19, 2) = "EX2l"
                Me.PZFeld(19, 3) = "Esp.Choc"
                Me.PZFeld(19, 4) = "Esp.Choc"
                Me.PZFeld(19, 5) = "39"

                Me.PZFeld(20, 0) = "33"
                Me.PZFeld(20, 1) = "CHOC"
                Me.PZFeld(20, 2) = "CHOC"
                Me.PZFeld(20, 3) = "Schokolade"
                Me.PZFeld(20, 4) = "Schokolade"
                Me.PZFeld(20, 5) = "15"

                Me.PZFeld(21, 0) = "34"
                Me.PZFeld(21, 1) = "CHOg"
                Me.PZFeld(21, 2) = "CHOl"
                Me.PZFeld(21, 3) = "Schokolade"
                Me.PZFeld(21, 4) = "Schokolade"
                Me.PZFeld(21, 5) = "15"

                Me.PZFeld(22, 0) = "35"
                Me.PZFeld(22, 1) = "COM"
                Me.PZFeld(22, 2) = "COM"
                Me.PZFeld(22, 3) = "ChocoMilk"
                Me.PZFeld(22, 4) = "ChocoMilk"
                Me.PZFeld(22, 5) = "38"

                Me.PZFeld(23, 0) = "36"
                Me.PZFeld(23, 1) = "COMg"
                Me.PZFeld(23, 2) = "COMl"
                Me.PZFeld(23, 3) = "ChocoMilk"
                Me.PZFeld(23, 4) = "ChocoMilk"
                Me.PZFeld(23, 5) = "38"

                Me.PZFeld(24, 0) = "37"
                Me.PZFeld(24, 1) = "TEE1"
                Me.PZFeld(24, 2) = "TEA1"
                Me.PZFeld(24, 3) = "Tee"
                Me.PZFeld(24, 4) = "Tee"
                Me.PZFeld(24, 5) = "31"

                Me.PZFeld(25, 0) = "38"
                Me.PZFeld(25, 1) = "TE1g"
                Me.PZFeld(25, 2) = "TE1l"
                Me.PZFeld(25, 3) = "Tee"
                Me.PZFeld(25, 4) = "Tee"
                Me.PZFeld(25, 5) = "31"

                Me.PZFeld(26, 0) = "39"
                Me.PZFeld(26, 1) = "BOU"
                ' Codes in one row can also differ in length ("BOU" against "SOUP"). Any code
                ' using these values must not assume both columns have the same width.
                Me.PZFeld(26, 2) = "SOUP"
                Me.PZFeld(26, 3) = "Suppe"
                Me.PZFeld(26, 4) = "Suppe"
                Me.PZFeld(26, 5) = "16"

                Me.PZFeld(27, 0) = "40"
                Me.PZFeld(27, 1) = "BOUg"
                Me.PZFeld(27, 2) = "SOUl"
                Me.PZFeld(27, 3) = "Suppe"
                Me.PZFeld(27, 4) = "Suppe"
                Me.PZFeld(27, 5) = "16"

                Me.PZFeld(28, 0) = "41"
                Me.PZFeld(28, 1) = "AMI"
                Me.PZFeld(28, 2) = "AMI"
                Me.PZFeld(28, 3) = "Americano"
                Me.PZFeld(28, 4) = "Americano"
                Me.PZFeld(28, 5) = "47"

                Me.PZFeld(29, 0) = "42"
                Me.PZFeld(29, 1) = "AMIg"
                Me.PZFeld(29, 2) = "AMIl"
                Me.PZFeld(29, 3) = "Americano"
                Me.PZFeld(29, 4) = "Americano"
                Me.PZFeld(29, 5) = "47"

                Me.PZFeld(30, 0) = "43"
                Me.PZFeld(30, 1) = "MIL"
                Me.PZFeld(30, 2) = "MIL"
                Me.PZFeld(30, 3) = "Milch"
                Me.PZFeld(30, 4) = "Milch"
                Me.PZFeld(30, 5) = "48"

                Me.PZFeld(31, 0) = "44"
                Me.PZFeld(31, 1) = "MILg"
                Me.PZFeld(31, 2) = "MILl"
                Me.PZFeld(31, 3) = "Milch"
                Me.PZFeld(31, 4) = "Milch"
                Me.PZFeld(31, 5) = "48"

                Me.PZFeld(32, 0) = "45"
                Me.PZFeld(32, 1) = "MAC"
                Me.PZFeld(32, 2) = "MAC"
                Me.PZFeld(32, 3) = "Macchiato"
                Me.PZFeld(32, 4) = "Macchiato"
                Me.PZFeld(32, 5) = "25"

                Me.PZFeld(33, 0) = "46"
                Me.PZFeld(33, 1) = "MACg"
                Me.PZFeld(33, 2) = "MACl"
                Me.PZFeld(33, 3) = "Macchiato"
                Me.PZFeld(33, 4) = "Macchiato"
                Me.PZFeld(33, 5) = "25"

                Me.PZFeld(34, 0) = "60"
                ' Rows 34 to 39 carry column 0 values 60, 61, 50, 51, 62, 63. The two Macchiato-2
                ' rows sit ahead of the Esp.Macch. rows that have lower numbers.
                Me.PZFeld(34, 1) = "MAC2"
                Me.PZFeld(34, 2) = "MAC2"
                Me.PZFeld(34, 3) = "Macchiato"
                Me.PZFeld(34, 4) = "Macchiato"
                Me.PZFeld(34, 5) = "25"

                Me.PZFeld(35, 0) = "61"
                Me.PZFeld(35, 1) = "MC2g"
                Me.PZFeld(35, 2) = "MC2l"
                Me.PZFeld(35, 3) = "Macchiato"
                Me.PZFeld(35, 4) = "Macchiato"
                Me.PZFeld(35, 5) = "25"

                Me.PZFeld(36, 0) = "50"
                Me.PZFeld(36, 1) = "ESMA"
                Me.PZFeld(36, 2) = "EsMA"
                Me.PZFeld(36, 3) = "Esp.Macch."
                Me.PZFeld(36, 4) = "Esp.Macch."
                Me.PZFeld(36, 5) = "19"

                Me.PZFeld(37, 0) = "51"
                Me.PZFeld(37, 1) = "ESMg"
                Me.PZFeld(37, 2) = "ESMl"
                Me.PZFeld(37, 3) = "Esp.Macch."
                Me.PZFeld(37, 4) = "Esp.Macch."
                Me.PZFeld(37, 5) = "19"

                Me.PZFeld(38, 0) = "62"
                Me.PZFeld(38, 1) = "ESM2"
                Me.PZFeld(38, 2) = "ESMA"
                Me.PZFeld(38, 3) = "Esp.Macch."
                Me.PZFeld(38, 4) = "Esp.Macch."
                Me.PZFeld(38, 5) = "19"

                Me.PZFeld(39, 0) = "63"
                Me.PZFeld(39, 1) = "EM2g"
                Me.PZFeld(39, 2) = "EM2l"
                Me.PZFeld(39, 3) = "Esp.Macch."
                Me.PZFeld(39, 4) = "Esp.Macch."
                Me.PZFeld(39, 5) = "19"

                Me.PZFeld(40, 0) = "47"
                ' The H.-Wasser rows are not adjacent. "HW" is at row 40 and "HWg" at row 42, with
                ' the BECHER row between them.
                Me.PZFeld(40, 1) = "HW"
                Me.PZFeld(40, 2) = "HW"
                Me.PZFeld(40, 3) = "H.-Wasser"
                Me.PZFeld(40, 4) = "H.-Wasser"
                Me.PZFeld(40, 5) = "17"

                Me.PZFeld(41, 0) = "48"
                ' BECHER has no suffixed partner in any of the three tables, and its two codes
                ' differ completely ("BE" and "GOB").
                Me.PZFeld(41, 1) = "BE"
                Me.PZFeld(41, 2) = "GOB"
                Me.PZFeld(41, 3) = "BECHER"
                Me.PZFeld(41, 4) = "BECHER"
                Me.PZFeld(41, 5) = "18"

                Me.PZFeld(42, 0) = "49"
                Me.PZFeld(42, 1) = "HWg"
                Me.PZFeld(42, 2) = "HWl"
                Me.PZFeld(42, 3) = "H.-Wasser"
                Me.PZFeld(42, 4) = "H.-Wasser"
                Me.PZFeld(42, 5) = "17"

                Me.PZFeld(43, 0) = "54"
                Me.PZFeld(43, 1) = "MEL1"
                Me.PZFeld(43, 2) = "MEL1"
                Me.PZFeld(43, 3) = "Melange"
                Me.PZFeld(43, 4) = "Melange"
                ' The Melange and Milchkaf. rows (43 to 48) appear only in this variant. Their
                ' column 5 values are "24" and "26".
                Me.PZFeld(43, 5) = "24"

                Me.PZFeld(44, 0) = "55"
                Me.PZFeld(44, 1) = "ML1g"
                Me.PZFeld(44, 2) = "ML1l"
                Me.PZFeld(44, 3) = "Melange"
                Me.PZFeld(44, 4) = "Melange"
                Me.PZFeld(44, 5) = "24"

                Me.PZFeld(45, 0) = "56"
                Me.PZFeld(45, 1) = "MEL2"
                Me.PZFeld(45, 2) = "MEL2"
                Me.PZFeld(45, 3) = "Melange"
                Me.PZFeld(45, 4) = "Melange"
                Me.PZFeld(45, 5) = "24"

                Me.PZFeld(46, 0) = "57"
                Me.PZFeld(46, 1) = "ML2g"
                Me.PZFeld(46, 2) = "ML2h"
                Me.PZFeld(46, 3) = "Melange"
                Me.PZFeld(46, 4) = "Melange"
                Me.PZFeld(46, 5) = "24"

                Me.PZFeld(47, 0) = "58"
                Me.PZFeld(47, 1) = "MIC"
                Me.PZFeld(47, 2) = "MIC"
                Me.PZFeld(47, 3) = "Milchkaf."
                Me.PZFeld(47, 4) = "Milchkaf."
                ' Worked read of row 48: column 0 gives "59", columns 3 and 4 give "Milchkaf.",
                ' and column 5 gives "26". Row 48 is the upper bound set by the ReDim at the top,
                ' so no element of PZFeld is left Nothing.
                Me.PZFeld(47, 5) = "26"

                Me.PZFeld(48, 0) = "59"
                Me.PZFeld(48, 1) = "MICg"
                Me.PZFeld(48, 2) = "MICl"
                Me.PZFeld(48, 3) = "Milchkaf."
                Me.PZFeld(48, 4) = "Milchkaf."
                Me.PZFeld(48, 5) = "26"

                'Kalte Bezeichner
                ReDim PZFeld_Kalt(1, 5)

                ' PZFeld_Kalt is sized (1, 5), which gives two rows in the same six-column layout.
                ' Its column 0 values "43" and "44" also appear at PZFeld rows 30 and 31 in this
                ' variant. The same number therefore picks a different row depending on which
                ' array is searched.
                Me.PZFeld_Kalt(0, 0) = "43"
                Me.PZFeld_Kalt(0, 1) = "KW"
                Me.PZFeld_Kalt(0, 2) = "KW"
                Me.PZFeld_Kalt(0, 3) = "st.Wasser"
                Me.PZFeld_Kalt(0, 4) = "st.Wasser"
                Me.PZFeld_Kalt(0, 5) = "23"

                Me.PZFeld_Kalt(1, 0) = "44"
                Me.PZFeld_Kalt(1, 1) = "CO2W"
                Me.PZFeld_Kalt(1, 2) = "CO2W"
                Me.PZFeld_Kalt(1, 3) = "CO2-Wasser"
                Me.PZFeld_Kalt(1, 4) = "CO2-Wasser"
                ' CO2-Wasser carries "50" in column 5 in all three variants. Its column 0 value
                ' differs: "44" here, "46" in the other two.
                Me.PZFeld_Kalt(1, 5) = "50"

            End Sub
        End Class

        ''' <summary>
        ''' This class keeps the same six-column layout but declares its own fields. The arrays are
        ''' Nothing until New runs ReDim. Because they are public, outside code can replace or
        ''' resize them after construction.
        ''' </summary>
        Public Class Variante5308
            ''' <summary>
            ''' Each row holds column 0 through 5: a number unique within this array, two short
            ''' codes, the name twice, and the number that goes with that name.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Holds this variant's two extra rows, using the same column layout as PZFeld.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' PZFeld is filled before PZFeld_Kalt. Neither array reads the other, so their order
            ''' doesn't affect the result.
            ''' </summary>
            Public Sub New()
                ' Bounds (30, 5) give 31 rows. Column 0 runs "15" to "42" in rows 0 to 27, then
                ' jumps to "47", "48" and "49", so 43 to 46 are not used in this array.
                ReDim PZFeld(30, 5)

                '*KURZBEZEICHNER (EWA)
                Me.PZFeld(0, 0) = "15"
                Me.PZFeld(0, 1) = "CAF1"
                Me.PZFeld(0, 2) = "COF1"
                Me.PZFeld(0, 3) = "Kaffee"
                Me.PZFeld(0, 4) = "Kaffee"
                ' Rows 0 and 1 match the first two rows of the other variants in all six columns.
                Me.PZFeld(0, 5) = "13"

                Me.PZFeld(1, 0) = "16"
                Me.PZFeld(1, 1) = "CA1g"
                Me.PZFeld(1, 2) = "CO1l"
                Me.PZFeld(1, 3) = "Kaffee"
                Me.PZFeld(1, 4) = "Kaffee"
                Me.PZFeld(1, 5) = "13"

                Me.PZFeld(2, 0) = "17"
                ' Here the plain Espresso row comes before its suffixed partner, and Kaffee has
                ' only one pair. The same drink therefore lands at different rows and column 0
                ' values in each variant: Cafe au l. is "19" here and "21" in the other two.
                Me.PZFeld(2, 1) = "ESP"
                Me.PZFeld(2, 2) = "ESP"
                Me.PZFeld(2, 3) = "Espresso"
                Me.PZFeld(2, 4) = "Espresso"
                Me.PZFeld(2, 5) = "37"

                Me.PZFeld(3, 0) = "18"
                Me.PZFeld(3, 1) = "ESPg"
                Me.PZFeld(3, 2) = "ESPl"
                Me.PZFeld(3, 3) = "Espresso"
                Me.PZFeld(3, 4) = "Espresso"
                Me.PZFeld(3, 5) = "37"

                Me.PZFeld(4, 0) = "19"
                Me.PZFeld(4, 1) = "CAL"
                Me.PZFeld(4, 2) = "CAL"
                Me.PZFeld(4, 3) = "Cafe au l."
                Me.PZFeld(4, 4) = "Cafe au l."
                Me.PZFeld(4, 5) = "21"

                Me.PZFeld(5, 0) = "20"
                Me.PZFeld(5, 1) = "CALg"
                Me.PZFeld(5, 2) = "CALl"
                Me.PZFeld(5, 3) = "Cafe au l."
                Me.PZFeld(5, 4) = "Cafe au l."
                Me.PZFeld(5, 5) = "21"

                Me.PZFeld(6, 0) = "21"
                Me.PZFeld(6, 1) = "CAP1"
                Me.PZFeld(6, 2) = "CAP1"
                Me.PZFeld(6, 3) = "Cappuccino"
                Me.PZFeld(6, 4) = "Cappuccino"
                Me.PZFeld(6, 5) = "20"

                Me.PZFeld(7, 0) = "22"
                Me.PZFeld(7, 1) = "CP1g"
                Me.PZFeld(7, 2) = "CP1l"
                Me.PZFeld(7, 3) = "Cappuccino"
                Me.PZFeld(7, 4) = "Cappuccino"
                Me.PZFeld(7, 5) = "20"

                Me.PZFeld(8, 0) = "23"
                Me.PZFeld(8, 1) = "CAP2"
                Me.PZFeld(8, 2) = "CAP2"
                Me.PZFeld(8, 3) = "Cappuccino"
                Me.PZFeld(8, 4) = "Cappuccino"
                Me.PZFeld(8, 5) = "20"

                Me.PZFeld(9, 0) = "24"
                Me.PZFeld(9, 1) = "CP2g"
                Me.PZFeld(9, 2) = "CP2l"
                Me.PZFeld(9, 3) = "Cappuccino"
                Me.PZFeld(9, 4) = "Cappuccino"
                Me.PZFeld(9, 5) = "20"

                Me.PZFeld(10, 0) = "25"
                Me.PZFeld(10, 1) = "MAC"
                Me.PZFeld(10, 2) = "MAC"
                Me.PZFeld(10, 3) = "Macchiato"
                Me.PZFeld(10, 4) = "Macchiato"
                Me.PZFeld(10, 5) = "25"

                Me.PZFeld(11, 0) = "26"
                Me.PZFeld(11, 1) = "MACg"
                Me.PZFeld(11, 2) = "MACl"
                Me.PZFeld(11, 3) = "Macchiato"
                Me.PZFeld(11, 4) = "Macchiato"
                Me.PZFeld(11, 5) = "25"

                Me.PZFeld(12, 0) = "27"
                Me.PZFeld(12, 1) = "COM"
                Me.PZFeld(12, 2) = "COM"
                Me.PZFeld(12, 3) = "ChocoMilk"
                Me.PZFeld(12, 4) = "ChocoMilk"
                Me.PZFeld(12, 5) = "38"

                Me.PZFeld(13, 0) = "28"
                Me.PZFeld(13, 1) = "COMg"
                Me.PZFeld(13, 2) = "COMl"
                Me.PZFeld(13, 3) = "ChocoMilk"
                Me.PZFeld(13, 4) = "ChocoMilk"
                Me.PZFeld(13, 5) = "38"

                Me.PZFeld(14, 0) = "29"
                Me.PZFeld(14, 1) = "TEE1"
                Me.PZFeld(14, 2) = "TEA1"
                Me.PZFeld(14, 3) = "Tee"
                Me.PZFeld(14, 4) = "Tee"
                Me.PZFeld(14, 5) = "31"

                Me.PZFeld(15, 0) = "30"
                Me.PZFeld(15, 1) = "TE1g"
                Me.PZFeld(15, 2) = "TE1l"
                Me.PZFeld(15, 3) = "Tee"
                Me.PZFeld(15, 4) = "Tee"
                Me.PZFeld(15, 5) = "31"

                Me.PZFeld(16, 0) = "31"
                Me.PZFeld(16, 1) = "CHOC"
                Me.PZFeld(16, 2) = "CHOC"
                Me.PZFeld(16, 3) = "Schokolade"
                Me.PZFeld(16, 4) = "Schokolade"
                Me.PZFeld(16, 5) = "15"

                Me.PZFeld(17, 0) = "32"
                Me.PZFeld(17, 1) = "CHOg"
                Me.PZFeld(17, 2) = "CHOl"
                Me.PZFeld(17, 3) = "Schokolade"
                Me.PZFeld(17, 4) = "Schokolade"
                Me.PZFeld(17, 5) = "15"

                Me.PZFeld(18, 0) = "33"
                Me.PZFeld(18, 1) = "ESCO"
                Me.PZFeld(18, 2) = "EXCO"
                Me.PZFeld(18, 3) = "Esp.Choc"
                Me.PZFeld(18, 4) = "Esp.Choc"
                Me.PZFeld(18, 5) = "39"

                Me.PZFeld(19, 0) = "34"
                Me.PZFeld(19, 1) = "ESCg"
                Me.PZFeld(19, 2) = "EXCl"
                Me.PZFeld(19, 3) = "Esp.Choc"
                Me.PZFeld(19, 4) = "Esp.Choc"
                Me.PZFeld(19, 5) = "39"

                Me.PZFeld(20, 0) = "35"
                ' The Cap.Spez. rows appear only in this variant, and both carry "30" in column 5.
                Me.PZFeld(20, 1) = "CSP1"
                Me.PZFeld(20, 2) = "CSP1"
                Me.PZFeld(20, 3) = "Cap.Spez."
                Me.PZFeld(20, 4) = "Cap.Spez."
                Me.PZFeld(20, 5) = "30"

                Me.PZFeld(21, 0) = "36"
                Me.PZFeld(21, 1) = "CS1g"
                Me.PZFeld(21, 2) = "CS1l"
                Me.PZFeld(21, 3) = "Cap.Spez."
                Me.PZFeld(21, 4) = "Cap.Spez."
                Me.PZFeld(21, 5) = "30"

                Me.PZFeld(22, 0) = "37"
                Me.PZFeld(22, 1) = "AMI"
                Me.PZFeld(22, 2) = "AMI"
                Me.PZFeld(22, 3) = "Americano"
                Me.PZFeld(22, 4) = "Americano"
                Me.PZFeld(22, 5) = "47"

                Me.PZFeld(23, 0) = "38"
                Me.PZFeld(23, 1) = "AMIg"
                Me.PZFeld(23, 2) = "AMIl"
                Me.PZFeld(23, 3) = "Americano"
                Me.PZFeld(23, 4) = "Americano"
                Me.PZFeld(23, 5) = "47"

                Me.PZFeld(24, 0) = "39"
                Me.PZFeld(24, 1) = "MIL"
                Me.PZFeld(24, 2) = "MIL"
                Me.PZFeld(24, 3) = "Milch"
                Me.PZFeld(24, 4) = "Milch"
                Me.PZFeld(24, 5) = "48"

                Me.PZFeld(25, 0) = "40"
                Me.PZFeld(25, 1) = "MILg"
                Me.PZFeld(25, 2) = "MILl"
                Me.PZFeld(25, 3) = "Milch"
                Me.PZFeld(25, 4) = "Milch"
                Me.PZFeld(25, 5) = "48"

                Me.PZFeld(26, 0) = "41"
                Me.PZFeld(26, 1) = "ESMA"
                Me.PZFeld(26, 2) = "EsMA"
                Me.PZFeld(26, 3) = "Esp.Macch."
                Me.PZFeld(26, 4) = "Esp.Macch."
                Me.PZFeld(26, 5) = "19"

                Me.PZFeld(27, 0) = "42"
                Me.PZFeld(27, 1) = "ESMg"
                Me.PZFeld(27, 2) = "ESMl"
                Me.PZFeld(27, 3) = "Esp.Macch."
                Me.PZFeld(27, 4) = "Esp.Macch."
                Me.PZFeld(27, 5) = "19"

                Me.PZFeld(28, 0) = "47"
                ' The HW, BE and HWg rows close the table with "47", "48" and "49", the same
                ' values and order as in the other two variants.
                Me.PZFeld(28, 1) = "HW"
                Me.PZFeld(28, 2) = "HW"
                Me.PZFeld(28, 3) = "H.-Wasser"
                Me.PZFeld(28, 4) = "H.-Wasser"
                Me.PZFeld(28, 5) = "17"

                Me.PZFeld(29, 0) = "48"
                Me.PZFeld(29, 1) = "BE"
                Me.PZFeld(29, 2) = "GOB"
                Me.PZFeld(29, 3) = "BECHER"
                Me.PZFeld(29, 4) = "BECHER"
                Me.PZFeld(29, 5) = "18"

                Me.PZFeld(30, 0) = "49"
                Me.PZFeld(30, 1) = "HWg"
                Me.PZFeld(30, 2) = "HWl"
                Me.PZFeld(30, 3) = "H.-Wasser"
                Me.PZFeld(30, 4) = "H.-Wasser"
                Me.PZFeld(30, 5) = "17"

                'Kalte Bezeichner
                ReDim PZFeld_Kalt(1, 5)

                ' Column 0 values "45" and "46" fall in the gap that PZFeld leaves. In this
                ' variant, no column 0 value appears in both arrays.
                Me.PZFeld_Kalt(0, 0) = "45"
                Me.PZFeld_Kalt(0, 1) = "KW"
                Me.PZFeld_Kalt(0, 2) = "KW"
                Me.PZFeld_Kalt(0, 3) = "st.Wasser"
                Me.PZFeld_Kalt(0, 4) = "st.Wasser"
                Me.PZFeld_Kalt(0, 5) = "23"

                Me.PZFeld_Kalt(1, 0) = "46"
                Me.PZFeld_Kalt(1, 1) = "CO2W"
                Me.PZFeld_Kalt(1, 2) = "CO2W"
                Me.PZFeld_Kalt(1, 3) = "CO2-Wasser"
                Me.PZFeld_Kalt(1, 4) = "CO2-Wasser"
                Me.PZFeld_Kalt(1, 5) = "50"

            End Sub
        End Class

        ''' <summary>
        ''' This class keeps the same layout and field pair, with 35 main rows and the same two
        ''' extra-row names as the other variants.
        ''' </summary>
        Public Class Variante4301
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Both ReDim calls run on every construction. A change one caller makes to an
            ''' instance's arrays is not seen by a newly constructed instance.
            ''' </summary>
            Public Sub New()
                ' Bounds (34, 5) give 35 rows. Column 0 uses each value from "15" to "49" once,
                ' but not in ascending order: rows 2 to 5 hold 20, 19, 17, 18.
                ReDim PZFeld(34, 5)

                '*KURZBEZEICHNER (EWA)
                Me.PZFeld(0, 0) = "15"
                Me.PZFeld(0, 1) = "CAF1"
                Me.PZFeld(0, 2) = "COF1"
                Me.PZFeld(0, 3) = "Kaffee"
                Me.PZFeld(0, 4) = "Kaffee"
                Me.PZFeld(0, 5) = "13"

                Me.PZFeld(1, 0) = "16"
                Me.PZFeld(1, 1) = "CA1g"
                Me.PZFeld(1, 2) = "CO1l"
                Me.PZFeld(1, 3) = "Kaffee"
                Me.PZFeld(1, 4) = "Kaffee"
                Me.PZFeld(1, 5) = "13"

                Me.PZFeld(2, 0) = "20"
                Me.PZFeld(2, 1) = "ESPg"
                Me.PZFeld(2, 2) = "ESPl"
                Me.PZFeld(2, 3) = "Espresso"
                Me.PZFeld(2, 4) = "Espresso"
                Me.PZFeld(2, 5) = "37"

                Me.PZFeld(3, 0) = "19"
                Me.PZFeld(3, 1) = "ESP"
                Me.PZFeld(3, 2) = "ESP"
                Me.PZFeld(3, 3) = "Espresso"
                Me.PZFeld(3, 4) = "Espresso"
                Me.PZFeld(3, 5) = "37"

                Me.PZFeld(4, 0) = "17"
                Me.PZFeld(4, 1) = "CAF2"
                Me.PZFeld(4, 2) = "COF2"
                Me.PZFeld(4, 3) = "Kaffee"
                Me.PZFeld(4, 4) = "Kaffee"
                ' The second Kaffee pair carries "14" in column 5, as in Variante6405, though its
                ' column 0 values (17, 18) differ from that variant's (19, 20).
                Me.PZFeld(4, 5) = "14"

                Me.PZFeld(5, 0) = "18"
                Me.PZFeld(5, 1) = "CA2g"
                Me.PZFeld(5, 2) = "CO2l"
                Me.PZFeld(5, 3) = "Kaffee"
                Me.PZFeld(5, 4) = "Kaffee"
                Me.PZFeld(5, 5) = "14"

                ' CAFE AU LAIT
                Me.PZFeld(6, 0) = "21"
                Me.PZFeld(6, 1) = "CAL"
                Me.PZFeld(6, 2) = "CAL"
                Me.PZFeld(6, 3) = "Cafe au l."
                Me.PZFeld(6, 4) = "Cafe au l."
                Me.PZFeld(6, 5) = "21"

                Me.PZFeld(7, 0) = "22"
                Me.PZFeld(7, 1) = "CALg"
                Me.PZFeld(7, 2) = "CALl"
                Me.PZFeld(7, 3) = "Cafe au l."
                Me.PZFeld(7, 4) = "Cafe au l."
                Me.PZFeld(7, 5) = "21"

                Me.PZFeld(8, 0) = "23"
                Me.PZFeld(8, 1) = "CAP1"
                Me.PZFeld(8, 2) = "CAP1"
                Me.PZFeld(8, 3) = "Cappuccino"
                Me.PZFeld(8, 4) = "Cappuccino"
                Me.PZFeld(8, 5) = "20"

                Me.PZFeld(9, 0) = "24"
                Me.PZFeld(9, 1) = "CP1g"
                Me.PZFeld(9, 2) = "CP1l"
                Me.PZFeld(9, 3) = "Cappuccino"
                Me.PZFeld(9, 4) = "Cappuccino"
                Me.PZFeld(9, 5) = "20"

                Me.PZFeld(10, 0) = "25"
                Me.PZFeld(10, 1) = "CAP2"
                Me.PZFeld(10, 2) = "CAP2"
                Me.PZFeld(10, 3) = "Cappuccino"
                Me.PZFeld(10, 4) = "Cappuccino"
                Me.PZFeld(10, 5) = "20"

                Me.PZFeld(11, 0) = "26"
                Me.PZFeld(11, 1) = "CP2g"
                Me.PZFeld(11, 2) = "CP2l"
                Me.PZFeld(11, 3) = "Cappuccino"
                Me.PZFeld(11, 4) = "Cappuccino"
                Me.PZFeld(11, 5) = "20"

                Me.PZFeld(12, 0) = "27"
                Me.PZFeld(12, 1) = "CAP3"
                Me.PZFeld(12, 2) = "CAP3"
                Me.PZFeld(12, 3) = "Cappuccino"
                Me.PZFeld(12, 4) = "Cappuccino"
                Me.PZFeld(12, 5) = "20"

                Me.PZFeld(13, 0) = "28"
                Me.PZFeld(13, 1) = "CP3g"
                Me.PZFeld(13, 2) = "CP3l"
                Me.PZFeld(13, 3) = "Cappuccino"
                Me.PZFeld(13, 4) = "Cappuccino"
                Me.PZFeld(13, 5) = "20"

                Me.PZFeld(14, 0) = "29"
                Me.PZFeld(14, 1) = "ESCO"
                Me.PZFeld(14, 2) = "EXCO"
                Me.PZFeld(14, 3) = "Esp.Choc"
                Me.PZFeld(14, 4) = "Esp.Choc"
                Me.PZFeld(14, 5) = "39"

                Me.PZFeld(15, 0) = "30"
                Me.PZFeld(15, 1) = "ESCg"
                Me.PZFeld(15, 2) = "EXCl"
                Me.PZFeld(15, 3) = "Esp.Choc"
                Me.PZFeld(15, 4) = "Esp.Choc"
                Me.PZFeld(15, 5) = "39"

                Me.PZFeld(16, 0) = "31"
                Me.PZFeld(16, 1) = "ESC2"
                Me.PZFeld(16, 2) = "EXC2"
                Me.PZFeld(16, 3) = "Esp.Choc"
                Me.PZFeld(16, 4) = "Esp.Choc"
                Me.PZFeld(16, 5) = "39"

                Me.PZFeld(17, 0) = "32"
                Me.PZFeld(17, 1) = "ES2g"
                Me.PZFeld(17, 2) = "EX2l"
                Me.PZFeld(17, 3) = "Esp.Choc"
                Me.PZFeld(17, 4) = "Esp.Choc"
                Me.PZFeld(17, 5) = "39"

                Me.PZFeld(18, 0) = "35"
                Me.PZFeld(18, 1) = "CHOC"
                Me.PZFeld(18, 2) = "CHOC"
                Me.PZFeld(18, 3) = "Schokolade"
                Me.PZFeld(18, 4) = "Schokolade"
                Me.PZFeld(18, 5) = "15"

                Me.PZFeld(19, 0) = "36"
                Me.PZFeld(19, 1) = "CHOg"
                Me.PZFeld(19, 2) = "CHOl"
                Me.PZFeld(19, 3) = "Schokolade"
                Me.PZFeld(19, 4) = "Schokolade"
                Me.PZFeld(19, 5) = "15"

                Me.PZFeld(20, 0) = "37"
                Me.PZFeld(20, 1) = "COM"
                Me.PZFeld(20, 2) = "COM"
                Me.PZFeld(20, 3) = "ChocoMilk"
                Me.PZFeld(20, 4) = "ChocoMilk"
                Me.PZFeld(20, 5) = "38"

                Me.PZFeld(21, 0) = "38"
                Me.PZFeld(21, 1) = "COMg"
                Me.PZFeld(21, 2) = "COMl"
                Me.PZFeld(21, 3) = "ChocoMilk"
                Me.PZFeld(21, 4) = "ChocoMilk"
                Me.PZFeld(21, 5) = "38"

                Me.PZFeld(22, 0) = "41"
                ' The Suppe rows use column 0 values "41" and "42", while "39" and "40" come later
                ' at rows 26 and 27. Row order and column 0 order diverge here.
                Me.PZFeld(22, 1) = "BOU"
                Me.PZFeld(22, 2) = "SOUP"
                Me.PZFeld(22, 3) = "Suppe"
                Me.PZFeld(22, 4) = "Suppe"
                Me.PZFeld(22, 5) = "16"

                Me.PZFeld(23, 0) = "42"
                Me.PZFeld(23, 1) = "BOUg"
                Me.PZFeld(23, 2) = "SOUl"
                Me.PZFeld(23, 3) = "Suppe"
                Me.PZFeld(23, 4) = "Suppe"
                Me.PZFeld(23, 5) = "16"

                Me.PZFeld(24, 0) = "33"
                Me.PZFeld(24, 1) = "AMI"
                Me.PZFeld(24, 2) = "AMI"
                Me.PZFeld(24, 3) = "Americano"
                Me.PZFeld(24, 4) = "Americano"
                Me.PZFeld(24, 5) = "47"

                Me.PZFeld(25, 0) = "34"
                Me.PZFeld(25, 1) = "AMIg"
                Me.PZFeld(25, 2) = "AMIl"
                Me.PZFeld(25, 3) = "Americano"
                Me.PZFeld(25, 4) = "Americano"
                Me.PZFeld(25, 5) = "47"

                Me.PZFeld(26, 0) = "39"
                Me.PZFeld(26, 1) = "MIL"
                Me.PZFeld(26, 2) = "MIL"
                Me.PZFeld(26, 3) = "Milch"
                Me.PZFeld(26, 4) = "Milch"
                Me.PZFeld(26, 5) = "48"

                Me.PZFeld(27, 0) = "40"
                Me.PZFeld(27, 1) = "MILg"
                Me.PZFeld(27, 2) = "MILl"
                Me.PZFeld(27, 3) = "Milch"
                Me.PZFeld(27, 4) = "Milch"
                Me.PZFeld(27, 5) = "48"

                Me.PZFeld(28, 0) = "45"
                ' The Macchiato rows use column 0 values "45" and "46", the same values that
                ' PZFeld_Kalt uses for its two rows below.
                Me.PZFeld(28, 1) = "MAC"
                Me.PZFeld(28, 2) = "MAC"
                Me.PZFeld(28, 3) = "Macchiato"
                Me.PZFeld(28, 4) = "Macchiato"
                Me.PZFeld(28, 5) = "25"

                Me.PZFeld(29, 0) = "46"
                Me.PZFeld(29, 1) = "MACg"
                Me.PZFeld(29, 2) = "MACl"
                Me.PZFeld(29, 3) = "Macchiato"
                Me.PZFeld(29, 4) = "Macchiato"
                Me.PZFeld(29, 5) = "25"

                Me.PZFeld(30, 0) = "43"
                Me.PZFeld(30, 1) = "ESMA"
                Me.PZFeld(30, 2) = "EsMA"
                Me.PZFeld(30, 3) = "Esp.Macch."
                Me.PZFeld(30, 4) = "Esp.Macch."
                Me.PZFeld(30, 5) = "19"

                Me.PZFeld(31, 0) = "44"
                Me.PZFeld(31, 1) = "ESMg"
                Me.PZFeld(31, 2) = "ESMl"
                Me.PZFeld(31, 3) = "Esp.Macch."
                Me.PZFeld(31, 4) = "Esp.Macch."
                Me.PZFeld(31, 5) = "19"

                Me.PZFeld(32, 0) = "47"
                Me.PZFeld(32, 1) = "HW"
                Me.PZFeld(32, 2) = "HW"
                Me.PZFeld(32, 3) = "H.-Wasser"
                Me.PZFeld(32, 4) = "H.-Wasser"
                Me.PZFeld(32, 5) = "17"

                Me.PZFeld(33, 0) = "48"
                Me.PZFeld(33, 1) = "BE"
                Me.PZFeld(33, 2) = "GOB"
                Me.PZFeld(33, 3) = "BECHER"
                Me.PZFeld(33, 4) = "BECHER"
                Me.PZFeld(33, 5) = "18"

                Me.PZFeld(34, 0) = "49"
                Me.PZFeld(34, 1) = "HWg"
                Me.PZFeld(34, 2) = "HWl"
                Me.PZFeld(34, 3) = "H.-Wasser"
                Me.PZFeld(34, 4) = "H.-Wasser"
                ' Row 34 is the last index allowed by the ReDim bound, so every row of PZFeld is
                ' filled.
                Me.PZFeld(34, 5) = "17"

                'Kalte Bezeichner
                ReDim PZFeld_Kalt(1, 5)

                ' "45" here matches PZFeld row 28 and "46" below matches row 29. The number alone
                ' doesn't show which array a row came from.
                Me.PZFeld_Kalt(0, 0) = "45"
                Me.PZFeld_Kalt(0, 1) = "KW"
                Me.PZFeld_Kalt(0, 2) = "KW"
                Me.PZFeld_Kalt(0, 3) = "st.Wasser"
                Me.PZFeld_Kalt(0, 4) = "st.Wasser"
                Me.PZFeld_Kalt(0, 5) = "23"

                Me.PZFeld_Kalt(1, 0) = "46"
                Me.PZFeld_Kalt(1, 1) = "CO2W"
                Me.PZFeld_Kalt(1, 2) = "CO2W"
                Me.PZFeld_Kalt(1, 3) = "CO2-Wasser"
                Me.PZFeld_Kalt(1, 4) = "CO2-Wasser"
                Me.PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class
    End Class

    Partial Public Class CvsTs01Machine
        ''' <summary>
        ''' This constant is of type Byte, so any new value must fit in 0 to 255. As a Const, it is
        ''' copied into the code that reads it, so assemblies compiled against it keep the old value
        ''' until they are rebuilt.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

    End Class
End Class
