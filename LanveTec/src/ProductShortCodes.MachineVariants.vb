Imports FehlerMeldung
Partial Public Class HGPZKurzbezeichner

    Partial Public Class MachineVariants
        Partial Public Class Variante7302

            ''' <summary>
            ''' Builds fresh arrays on every call, so two instances never share rows. The fields are
            ''' Public and writable, so any change a caller makes stays with that instance only.
            ''' </summary>
            Sub New()

                ' VB array bounds are upper indexes, not counts. (25, 5) gives 26 rows by 6
                ' columns, indexes 0..25 and 0..5. Adding a product means raising the first bound,
                ' or the next assignment throws IndexOutOfRangeException. A row left unassigned
                ' after raising it holds Nothing in every cell.
                PZFeld = New String(25, 5) {}

                ' Rows come in pairs with consecutive button numbers, here 15 and 16. Both rows of
                ' a pair share display names and group, and their short names differ by a trailing
                ' g or l. Keep new products in such pairs so this pattern holds.
                PZFeld(0, 0) = "15"
                ' Short names in both columns are at most 4 characters in every row shown.
                PZFeld(0, 1) = "CAF1"
                ' Column 2 is not a copy of column 1. Here CAF1 and COF1 differ in the second
                ' letter, while rows such as ESP and CAP1 repeat the same text. Code that reads
                ' one column must not assume it equals the other.
                PZFeld(0, 2) = "COF1"
                ' Display names in every row shown are at most 10 characters, for example "Cafe au
                ' l." and "CO2-Wasser". Columns 3 and 4 hold the same text in every row.
                PZFeld(0, 3) = "Kaffee"
                ' Each cell is a separate String literal assignment. Changing the display name of
                ' a product therefore means editing both columns 3 and 4 in every row of the pair,
                ' and in every variant that lists it.
                PZFeld(0, 4) = "Kaffee"
                ' The group is not unique to a product. CAP1, CAP2 and CAP3 all use group 20,
                ' while CAF1 and CAF2 get different groups, 13 and 14.
                PZFeld(0, 5) = "13"

                ' Column 0 holds button numbers as text, not integers. A text comparison orders
                ' "100" before "15", so sorting or range checks need CInt or Integer.Parse first.
                PZFeld(1, 0) = "16"
                ' The second row of a pair keeps both short names at 4 characters. A letter is
                ' dropped before the suffix when needed: CAF1 becomes CA1g and COF1 becomes CO1l.
                ' Column 1 takes g and column 2 takes l in every pair shown.
                PZFeld(1, 1) = "CA1g"
                PZFeld(1, 2) = "CO1l"
                PZFeld(1, 3) = "Kaffee"
                PZFeld(1, 4) = "Kaffee"
                ' Both rows of the pair repeat group 13. Looking up the group of either button 15
                ' or 16 gives the same answer.
                PZFeld(1, 5) = "13"

                ' CAF2 on buttons 17/18 mirrors the CAF1 pair above, with the digit raised and a
                ' group of its own.
                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "CAF2"
                PZFeld(2, 2) = "COF2"
                PZFeld(2, 3) = "Kaffee"
                PZFeld(2, 4) = "Kaffee"
                ' Groups do not rise with the rows: 13, 14, 37, 21, 20 follow one another. A
                ' search for a group can stop at no early row and must look at every row.
                PZFeld(2, 5) = "14"

                ' Worked example: a lookup of button 18 in this table would scan rows 0, 1 and 2
                ' without a match and stop at row 3. It would return CA2g, CO2l, "Kaffee" and
                ' group "14".
                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "CA2g"
                PZFeld(3, 2) = "CO2l"
                PZFeld(3, 3) = "Kaffee"
                PZFeld(3, 4) = "Kaffee"
                PZFeld(3, 5) = "14"

                ' ESP is three characters in both columns, so its pair row needs no shortening.
                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "ESP"
                PZFeld(4, 2) = "ESP"
                PZFeld(4, 3) = "Espresso"
                PZFeld(4, 4) = "Espresso"
                PZFeld(4, 5) = "37"

                ' ESP plus the suffix gives ESPg and ESPl, 3 + 1 = 4 characters, which stays
                ' inside the 4-character width without dropping a letter.
                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "ESPg"
                PZFeld(5, 2) = "ESPl"
                PZFeld(5, 3) = "Espresso"
                PZFeld(5, 4) = "Espresso"
                PZFeld(5, 5) = "37"

                ' Cafe au lait uses group 21 in every variant shown, even where its buttons
                ' change.
                PZFeld(6, 0) = "23"
                PZFeld(6, 1) = "CAL"
                PZFeld(6, 2) = "CAL"
                PZFeld(6, 3) = "Cafe au l."
                PZFeld(6, 4) = "Cafe au l."
                PZFeld(6, 5) = "21"

                ' CAL is three characters, so like ESP its pair row just appends g and l.
                PZFeld(7, 0) = "24"
                PZFeld(7, 1) = "CALg"
                PZFeld(7, 2) = "CALl"
                PZFeld(7, 3) = "Cafe au l."
                PZFeld(7, 4) = "Cafe au l."
                PZFeld(7, 5) = "21"

                ' CAP1 is the same in both columns, unlike the coffee rows. Whether the columns
                ' match depends on the product, not on its position in the table.
                PZFeld(8, 0) = "25"
                PZFeld(8, 1) = "CAP1"
                PZFeld(8, 2) = "CAP1"
                PZFeld(8, 3) = "Cappuccino"
                PZFeld(8, 4) = "Cappuccino"
                PZFeld(8, 5) = "20"

                ' CAP1 has four characters, so the pair row drops the A to fit the suffix: CP1g
                ' and CP1l.
                PZFeld(9, 0) = "26"
                PZFeld(9, 1) = "CP1g"
                PZFeld(9, 2) = "CP1l"
                PZFeld(9, 3) = "Cappuccino"
                PZFeld(9, 4) = "Cappuccino"
                PZFeld(9, 5) = "20"

                ' Three cappuccino pairs follow, CAP1, CAP2 and CAP3. All six rows carry group 20,
                ' so a lookup by group finds six matches here.
                PZFeld(10, 0) = "27"
                PZFeld(10, 1) = "CAP2"
                PZFeld(10, 2) = "CAP2"
                PZFeld(10, 3) = "Cappuccino"
                PZFeld(10, 4) = "Cappuccino"
                PZFeld(10, 5) = "20"

                PZFeld(11, 0) = "28"
                PZFeld(11, 1) = "CP2g"
                PZFeld(11, 2) = "CP2l"
                PZFeld(11, 3) = "Cappuccino"
                PZFeld(11, 4) = "Cappuccino"
                PZFeld(11, 5) = "20"

                ' CAP3 ends the run of consecutive buttons 15 to 30, apart from 21/22, which sit
                ' further down.
                PZFeld(12, 0) = "29"
                PZFeld(12, 1) = "CAP3"
                PZFeld(12, 2) = "CAP3"
                PZFeld(12, 3) = "Cappuccino"
                PZFeld(12, 4) = "Cappuccino"
                PZFeld(12, 5) = "20"

                PZFeld(13, 0) = "30"
                PZFeld(13, 1) = "CP3g"
                PZFeld(13, 2) = "CP3l"
                PZFeld(13, 3) = "Cappuccino"
                PZFeld(13, 4) = "Cappuccino"
                PZFeld(13, 5) = "20"

                ' Row order does not follow column 0. Here 21 and 22 come after 30, so a row index
                ' cannot be derived from a button number, and lookups must scan the rows.
                PZFeld(14, 0) = "21"
                ' ESCO and EXCO differ in the second letter, like CAF1 and COF1, so the two
                ' short-name columns diverge for this product.
                PZFeld(14, 1) = "ESCO"
                PZFeld(14, 2) = "EXCO"
                PZFeld(14, 3) = "Esp.Choc"
                PZFeld(14, 4) = "Esp.Choc"
                PZFeld(14, 5) = "39"

                PZFeld(15, 0) = "22"
                ' Both short names drop their last letter O before the suffix, giving ESCg and
                ' EXCl at 4 characters each.
                PZFeld(15, 1) = "ESCg"
                PZFeld(15, 2) = "EXCl"
                PZFeld(15, 3) = "Esp.Choc"
                PZFeld(15, 4) = "Esp.Choc"
                PZFeld(15, 5) = "39"

                ' Button 35 means Cap.Spez. in this variant but Suppe in Variante6304 and
                ' Variante7303. A button number therefore only identifies a product together with
                ' its variant.
                PZFeld(16, 0) = "35"
                ' CSP1 becomes CS1g and CS1l in the next row, following the same shortening rule
                ' as CAP1.
                PZFeld(16, 1) = "CSP1"
                PZFeld(16, 2) = "CSP1"
                PZFeld(16, 3) = "Cap.Spez."
                PZFeld(16, 4) = "Cap.Spez."
                ' Group 30 belongs to Cap.Spez. only in this variant. Variante6304 and
                ' Variante7303 do not list this product, so a search there for group 30 finds
                ' nothing.
                PZFeld(16, 5) = "30"

                PZFeld(17, 0) = "36"
                PZFeld(17, 1) = "CS1g"
                PZFeld(17, 2) = "CS1l"
                PZFeld(17, 3) = "Cap.Spez."
                PZFeld(17, 4) = "Cap.Spez."
                PZFeld(17, 5) = "30"

                ' These ChocoMilk rows and the chocolate rows below carry 33/34 and 31/32, which
                ' is the reverse of their row order.
                PZFeld(18, 0) = "33"
                ' COM is three characters, so COMg and COMl only append the suffix.
                PZFeld(18, 1) = "COM"
                PZFeld(18, 2) = "COM"
                PZFeld(18, 3) = "ChocoMilk"
                PZFeld(18, 4) = "ChocoMilk"
                PZFeld(18, 5) = "38"

                PZFeld(19, 0) = "34"
                PZFeld(19, 1) = "COMg"
                PZFeld(19, 2) = "COMl"
                PZFeld(19, 3) = "ChocoMilk"
                PZFeld(19, 4) = "ChocoMilk"
                PZFeld(19, 5) = "38"

                PZFeld(20, 0) = "31"
                ' CHOC drops its final C for the pair row, giving CHOg and CHOl.
                PZFeld(20, 1) = "CHOC"
                PZFeld(20, 2) = "CHOC"
                PZFeld(20, 3) = "Schokolade"
                PZFeld(20, 4) = "Schokolade"
                ' Chocolate has group 15, lower than ChocoMilk's 38 in the rows above. This
                ' repeats that group order is unrelated to row order.
                PZFeld(20, 5) = "15"

                PZFeld(21, 0) = "32"
                PZFeld(21, 1) = "CHOg"
                PZFeld(21, 2) = "CHOl"
                PZFeld(21, 3) = "Schokolade"
                PZFeld(21, 4) = "Schokolade"
                PZFeld(21, 5) = "15"

                PZFeld(22, 0) = "37"
                ' TEE1 and TEA1 differ in the third letter. The pair row drops that letter and
                ' keeps the digit: TE1g and TE1l.
                PZFeld(22, 1) = "TEE1"
                PZFeld(22, 2) = "TEA1"
                PZFeld(22, 3) = "Tee"
                PZFeld(22, 4) = "Tee"
                ' Group 31 for tea is the same in Variante7303, which also lists tea on buttons
                ' 37/38.
                PZFeld(22, 5) = "31"

                PZFeld(23, 0) = "38"
                PZFeld(23, 1) = "TE1g"
                PZFeld(23, 2) = "TE1l"
                PZFeld(23, 3) = "Tee"
                PZFeld(23, 4) = "Tee"
                PZFeld(23, 5) = "31"

                ' Buttons 47 and 48 sit in the last two rows of the hot table in every variant
                ' shown. Row 48 is the only one whose two short names are unrelated strings.
                PZFeld(24, 0) = "47"
                ' Hot water has no g/l partner row. Buttons 47 and 48 are two different products
                ' with different groups, 17 and 18.
                PZFeld(24, 1) = "HW"
                PZFeld(24, 2) = "HW"
                PZFeld(24, 3) = "H.-Wasser"
                PZFeld(24, 4) = "H.-Wasser"
                PZFeld(24, 5) = "17"

                PZFeld(25, 0) = "48"
                PZFeld(25, 1) = "BE"
                PZFeld(25, 2) = "GOB"
                ' BECHER is the only display name written in capitals. A case-sensitive comparison
                ' against mixed-case text will not match it.
                PZFeld(25, 3) = "BECHER"
                PZFeld(25, 4) = "BECHER"
                PZFeld(25, 5) = "18"


                ' Two rows, upper bound 1. The cold rows 45 and 46 are identical in every variant
                ' shown.
                PZFeld_Kalt = New String(1, 5) {}

                ' The cold table uses the same six-column layout as the hot one, so code that
                ' reads columns 0 to 5 works on both arrays. Its rows are not a g/l pair.
                PZFeld_Kalt(0, 0) = "45"
                PZFeld_Kalt(0, 1) = "KW"
                PZFeld_Kalt(0, 2) = "KW"
                PZFeld_Kalt(0, 3) = "st.Wasser"
                PZFeld_Kalt(0, 4) = "st.Wasser"
                PZFeld_Kalt(0, 5) = "23"

                PZFeld_Kalt(1, 0) = "46"
                ' CO2W is identical in both short-name columns and already uses the full 4
                ' characters.
                PZFeld_Kalt(1, 1) = "CO2W"
                PZFeld_Kalt(1, 2) = "CO2W"
                PZFeld_Kalt(1, 3) = "CO2-Wasser"
                PZFeld_Kalt(1, 4) = "CO2-Wasser"
                ' Group 50 is the highest group in any table shown.
                PZFeld_Kalt(1, 5) = "50"


            End Sub

        End Class
        ''' <summary>
        ''' Same pattern as Variante7302 but with 24 rows. CAF2 and the Cap.Spez. and tea pairs are
        ''' left out, and CAF3 and soup are added.
        ''' </summary>
        Public Class Variante6304
            ''' <summary>
            ''' Public writable field, set in New to a fresh 24-row array for each instance. Any
            ''' caller may replace or edit it, and the change affects only that instance.
            ''' </summary>
            Public PZFeld As String(,)
            ''' <summary>
            ''' The cold table is built here with the same two rows, 45 and 46, as in every other
            ''' constructor shown.
            ''' </summary>
            Public PZFeld_Kalt As String(,)

            ''' <summary>
            ''' After New returns, every one of the 24 × 6 = 144 hot cells and the 2 × 6 = 12 cold
            ''' cells holds a string, so no cell of this variant reads as Nothing.
            ''' </summary>
            Sub New()

                ' Upper bounds 23 and 5 give 24 rows of 6 columns.
                PZFeld = New String(23, 5) {}

                ' Buttons 15/16 carry the CAF1 pair with group 13 in every variant shown.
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

                ' In this variant buttons 17/18 carry CAF3 with group 43. Variante7302 and
                ' Variante7303 put CAF2 with group 14 on the same buttons, so the group also
                ' depends on the variant.
                PZFeld(2, 0) = "17"
                ' CAF3 shortens like CAF1: CA3g and CO3l in the next row.
                PZFeld(2, 1) = "CAF3"
                PZFeld(2, 2) = "COF3"
                PZFeld(2, 3) = "Kaffee"
                PZFeld(2, 4) = "Kaffee"
                PZFeld(2, 5) = "43"

                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "CA3g"
                PZFeld(3, 2) = "CO3l"
                PZFeld(3, 3) = "Kaffee"
                PZFeld(3, 4) = "Kaffee"
                PZFeld(3, 5) = "43"

                ' Rows 4 to 15 match Variante7302 row for row, from Espresso through the Esp.Choc
                ' pair.
                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "ESP"
                PZFeld(4, 2) = "ESP"
                PZFeld(4, 3) = "Espresso"
                PZFeld(4, 4) = "Espresso"
                PZFeld(4, 5) = "37"

                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "ESPg"
                PZFeld(5, 2) = "ESPl"
                PZFeld(5, 3) = "Espresso"
                PZFeld(5, 4) = "Espresso"
                PZFeld(5, 5) = "37"

                PZFeld(6, 0) = "23"
                PZFeld(6, 1) = "CAL"
                PZFeld(6, 2) = "CAL"
                PZFeld(6, 3) = "Cafe au l."
                PZFeld(6, 4) = "Cafe au l."
                PZFeld(6, 5) = "21"

                PZFeld(7, 0) = "24"
                PZFeld(7, 1) = "CALg"
                PZFeld(7, 2) = "CALl"
                PZFeld(7, 3) = "Cafe au l."
                PZFeld(7, 4) = "Cafe au l."
                PZFeld(7, 5) = "21"

                PZFeld(8, 0) = "25"
                PZFeld(8, 1) = "CAP1"
                PZFeld(8, 2) = "CAP1"
                PZFeld(8, 3) = "Cappuccino"
                PZFeld(8, 4) = "Cappuccino"
                PZFeld(8, 5) = "20"

                PZFeld(9, 0) = "26"
                PZFeld(9, 1) = "CP1g"
                PZFeld(9, 2) = "CP1l"
                PZFeld(9, 3) = "Cappuccino"
                PZFeld(9, 4) = "Cappuccino"
                PZFeld(9, 5) = "20"

                PZFeld(10, 0) = "27"
                PZFeld(10, 1) = "CAP2"
                PZFeld(10, 2) = "CAP2"
                PZFeld(10, 3) = "Cappuccino"
                PZFeld(10, 4) = "Cappuccino"
                PZFeld(10, 5) = "20"

                PZFeld(11, 0) = "28"
                PZFeld(11, 1) = "CP2g"
                PZFeld(11, 2) = "CP2l"
                PZFeld(11, 3) = "Cappuccino"
                PZFeld(11, 4) = "Cappuccino"
                PZFeld(11, 5) = "20"

                PZFeld(12, 0) = "29"
                PZFeld(12, 1) = "CAP3"
                PZFeld(12, 2) = "CAP3"
                PZFeld(12, 3) = "Cappuccino"
                PZFeld(12, 4) = "Cappuccino"
                PZFeld(12, 5) = "20"

                PZFeld(13, 0) = "30"
                PZFeld(13, 1) = "CP3g"
                PZFeld(13, 2) = "CP3l"
                PZFeld(13, 3) = "Cappuccino"
                PZFeld(13, 4) = "Cappuccino"
                PZFeld(13, 5) = "20"

                PZFeld(14, 0) = "21"
                PZFeld(14, 1) = "ESCO"
                PZFeld(14, 2) = "EXCO"
                PZFeld(14, 3) = "Esp.Choc"
                PZFeld(14, 4) = "Esp.Choc"
                PZFeld(14, 5) = "39"

                PZFeld(15, 0) = "22"
                PZFeld(15, 1) = "ESCg"
                PZFeld(15, 2) = "EXCl"
                PZFeld(15, 3) = "Esp.Choc"
                PZFeld(15, 4) = "Esp.Choc"
                PZFeld(15, 5) = "39"

                ' Without the Cap.Spez. pair, ChocoMilk and chocolate move up to rows 16 to 19,
                ' two rows earlier than in Variante7302. A row index that is valid in one variant
                ' can point at a different product in another.
                PZFeld(16, 0) = "33"
                PZFeld(16, 1) = "COM"
                PZFeld(16, 2) = "COM"
                PZFeld(16, 3) = "ChocoMilk"
                PZFeld(16, 4) = "ChocoMilk"
                PZFeld(16, 5) = "38"

                PZFeld(17, 0) = "34"
                PZFeld(17, 1) = "COMg"
                PZFeld(17, 2) = "COMl"
                PZFeld(17, 3) = "ChocoMilk"
                PZFeld(17, 4) = "ChocoMilk"
                PZFeld(17, 5) = "38"

                PZFeld(18, 0) = "31"
                PZFeld(18, 1) = "CHOC"
                PZFeld(18, 2) = "CHOC"
                PZFeld(18, 3) = "Schokolade"
                PZFeld(18, 4) = "Schokolade"
                PZFeld(18, 5) = "15"

                PZFeld(19, 0) = "32"
                PZFeld(19, 1) = "CHOg"
                PZFeld(19, 2) = "CHOl"
                PZFeld(19, 3) = "Schokolade"
                PZFeld(19, 4) = "Schokolade"
                PZFeld(19, 5) = "15"

                ' Soup takes buttons 35/36, which Variante7302 uses for Cap.Spez.
                PZFeld(20, 0) = "35"
                ' The soup short names differ in every letter between columns. BOU has three
                ' characters and SOUP four, so the pair row appends g to BOU but drops the P from
                ' SOUP to get SOUl.
                PZFeld(20, 1) = "BOU"
                PZFeld(20, 2) = "SOUP"
                PZFeld(20, 3) = "Suppe"
                PZFeld(20, 4) = "Suppe"
                ' Group 16 for soup is the same here and in Variante7303.
                PZFeld(20, 5) = "16"

                PZFeld(21, 0) = "36"
                PZFeld(21, 1) = "BOUg"
                PZFeld(21, 2) = "SOUl"
                PZFeld(21, 3) = "Suppe"
                PZFeld(21, 4) = "Suppe"
                PZFeld(21, 5) = "16"

                ' Hot water sits at row 22 here but at row 24 in Variante7302 and Variante7303, so
                ' only the button number, not the row, identifies it across variants.
                PZFeld(22, 0) = "47"
                PZFeld(22, 1) = "HW"
                PZFeld(22, 2) = "HW"
                PZFeld(22, 3) = "H.-Wasser"
                PZFeld(22, 4) = "H.-Wasser"
                PZFeld(22, 5) = "17"

                ' The cup stays in the last row, index 23, which equals the upper bound given to
                ' New String(23, 5).
                PZFeld(23, 0) = "48"
                PZFeld(23, 1) = "BE"
                PZFeld(23, 2) = "GOB"
                PZFeld(23, 3) = "BECHER"
                PZFeld(23, 4) = "BECHER"
                PZFeld(23, 5) = "18"

                ' A new cold array per instance, so editing one instance's cold rows leaves other
                ' instances untouched.
                PZFeld_Kalt = New String(1, 5) {}

                PZFeld_Kalt(0, 0) = "45"
                PZFeld_Kalt(0, 1) = "KW"
                PZFeld_Kalt(0, 2) = "KW"
                PZFeld_Kalt(0, 3) = "st.Wasser"
                PZFeld_Kalt(0, 4) = "st.Wasser"
                PZFeld_Kalt(0, 5) = "23"

                ' Button 46 keeps group 50 as in every variant shown.
                PZFeld_Kalt(1, 0) = "46"
                PZFeld_Kalt(1, 1) = "CO2W"
                PZFeld_Kalt(1, 2) = "CO2W"
                PZFeld_Kalt(1, 3) = "CO2-Wasser"
                PZFeld_Kalt(1, 4) = "CO2-Wasser"
                PZFeld_Kalt(1, 5) = "50"


            End Sub

        End Class
        ''' <summary>
        ''' Rows 0 to 15 match Variante7302 row for row. From row 16 on the order differs, and the
        ''' soup pair replaces Cap.Spez. on buttons 35/36.
        ''' </summary>
        Public Class Variante7303
            ''' <summary>
            ''' Public writable field, assigned in New to a fresh 26-row array for each instance.
            ''' </summary>
            Public PZFeld As String(,)
            ''' <summary>
            ''' Gets the same two cold rows as the other constructors.
            ''' </summary>
            Public PZFeld_Kalt As String(,)

            ''' <summary>
            ''' Every cell of both arrays is assigned before New returns: 26 × 6 hot cells and 2 × 6
            ''' cold cells.
            ''' </summary>
            Sub New()

                ' 26 rows, the same count as Variante7302 though the contents differ, so equal
                ' sizes do not mean equal tables.
                PZFeld = New String(25, 5) {}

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

                ' CAF2 with group 14 on buttons 17/18 matches Variante7302, where Variante6304
                ' puts CAF3 with group 43.
                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "CAF2"
                PZFeld(2, 2) = "COF2"
                PZFeld(2, 3) = "Kaffee"
                PZFeld(2, 4) = "Kaffee"
                PZFeld(2, 5) = "14"

                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "CA2g"
                PZFeld(3, 2) = "CO2l"
                PZFeld(3, 3) = "Kaffee"
                PZFeld(3, 4) = "Kaffee"
                PZFeld(3, 5) = "14"

                PZFeld(4, 0) = "19"
                PZFeld(4, 1) = "ESP"
                PZFeld(4, 2) = "ESP"
                PZFeld(4, 3) = "Espresso"
                PZFeld(4, 4) = "Espresso"
                PZFeld(4, 5) = "37"

                PZFeld(5, 0) = "20"
                PZFeld(5, 1) = "ESPg"
                PZFeld(5, 2) = "ESPl"
                PZFeld(5, 3) = "Espresso"
                PZFeld(5, 4) = "Espresso"
                PZFeld(5, 5) = "37"

                PZFeld(6, 0) = "23"
                PZFeld(6, 1) = "CAL"
                PZFeld(6, 2) = "CAL"
                PZFeld(6, 3) = "Cafe au l."
                PZFeld(6, 4) = "Cafe au l."
                PZFeld(6, 5) = "21"

                PZFeld(7, 0) = "24"
                PZFeld(7, 1) = "CALg"
                PZFeld(7, 2) = "CALl"
                PZFeld(7, 3) = "Cafe au l."
                PZFeld(7, 4) = "Cafe au l."
                PZFeld(7, 5) = "21"

                PZFeld(8, 0) = "25"
                PZFeld(8, 1) = "CAP1"
                PZFeld(8, 2) = "CAP1"
                PZFeld(8, 3) = "Cappuccino"
                PZFeld(8, 4) = "Cappuccino"
                PZFeld(8, 5) = "20"

                PZFeld(9, 0) = "26"
                PZFeld(9, 1) = "CP1g"
                PZFeld(9, 2) = "CP1l"
                PZFeld(9, 3) = "Cappuccino"
                PZFeld(9, 4) = "Cappuccino"
                PZFeld(9, 5) = "20"

                PZFeld(10, 0) = "27"
                PZFeld(10, 1) = "CAP2"
                PZFeld(10, 2) = "CAP2"
                PZFeld(10, 3) = "Cappuccino"
                PZFeld(10, 4) = "Cappuccino"
                PZFeld(10, 5) = "20"

                PZFeld(11, 0) = "28"
                PZFeld(11, 1) = "CP2g"
                PZFeld(11, 2) = "CP2l"
                PZFeld(11, 3) = "Cappuccino"
                PZFeld(11, 4) = "Cappuccino"
                PZFeld(11, 5) = "20"

                PZFeld(12, 0) = "29"
                PZFeld(12, 1) = "CAP3"
                PZFeld(12, 2) = "CAP3"
                PZFeld(12, 3) = "Cappuccino"
                PZFeld(12, 4) = "Cappuccino"
                PZFeld(12, 5) = "20"

                PZFeld(13, 0) = "30"
                PZFeld(13, 1) = "CP3g"
                PZFeld(13, 2) = "CP3l"
                PZFeld(13, 3) = "Cappuccino"
                PZFeld(13, 4) = "Cappuccino"
                PZFeld(13, 5) = "20"

                PZFeld(14, 0) = "21"
                PZFeld(14, 1) = "ESCO"
                PZFeld(14, 2) = "EXCO"
                PZFeld(14, 3) = "Esp.Choc"
                PZFeld(14, 4) = "Esp.Choc"
                PZFeld(14, 5) = "39"

                PZFeld(15, 0) = "22"
                PZFeld(15, 1) = "ESCg"
                PZFeld(15, 2) = "EXCl"
                PZFeld(15, 3) = "Esp.Choc"
                PZFeld(15, 4) = "Esp.Choc"
                PZFeld(15, 5) = "39"

                ' Rows 16 to 19 match Variante6304 rows 16 to 19, ChocoMilk then chocolate.
                ' Variante7302 puts the same products at rows 18 to 21.
                PZFeld(16, 0) = "33"
                PZFeld(16, 1) = "COM"
                PZFeld(16, 2) = "COM"
                PZFeld(16, 3) = "ChocoMilk"
                PZFeld(16, 4) = "ChocoMilk"
                PZFeld(16, 5) = "38"

                PZFeld(17, 0) = "34"
                PZFeld(17, 1) = "COMg"
                PZFeld(17, 2) = "COMl"
                PZFeld(17, 3) = "ChocoMilk"
                PZFeld(17, 4) = "ChocoMilk"
                PZFeld(17, 5) = "38"

                PZFeld(18, 0) = "31"
                PZFeld(18, 1) = "CHOC"
                PZFeld(18, 2) = "CHOC"
                PZFeld(18, 3) = "Schokolade"
                PZFeld(18, 4) = "Schokolade"
                PZFeld(18, 5) = "15"

                PZFeld(19, 0) = "32"
                PZFeld(19, 1) = "CHOg"
                PZFeld(19, 2) = "CHOl"
                PZFeld(19, 3) = "Schokolade"
                PZFeld(19, 4) = "Schokolade"
                PZFeld(19, 5) = "15"

                ' Tea keeps buttons 37/38 and group 31 as in Variante7302, but sits at rows 20/21
                ' instead of 22/23.
                PZFeld(20, 0) = "37"
                PZFeld(20, 1) = "TEE1"
                PZFeld(20, 2) = "TEA1"
                PZFeld(20, 3) = "Tee"
                PZFeld(20, 4) = "Tee"
                PZFeld(20, 5) = "31"

                PZFeld(21, 0) = "38"
                PZFeld(21, 1) = "TE1g"
                PZFeld(21, 2) = "TE1l"
                PZFeld(21, 3) = "Tee"
                PZFeld(21, 4) = "Tee"
                PZFeld(21, 5) = "31"

                ' Soup keeps buttons 35/36 and group 16 as in Variante6304, but sits at rows 22/23
                ' here instead of 20/21.
                PZFeld(22, 0) = "35"
                PZFeld(22, 1) = "BOU"
                PZFeld(22, 2) = "SOUP"
                PZFeld(22, 3) = "Suppe"
                PZFeld(22, 4) = "Suppe"
                PZFeld(22, 5) = "16"

                PZFeld(23, 0) = "36"
                PZFeld(23, 1) = "BOUg"
                PZFeld(23, 2) = "SOUl"
                PZFeld(23, 3) = "Suppe"
                PZFeld(23, 4) = "Suppe"
                PZFeld(23, 5) = "16"

                ' Hot water returns to row 24, the same index as in Variante7302, because both
                ' tables have 26 rows.
                PZFeld(24, 0) = "47"
                PZFeld(24, 1) = "HW"
                PZFeld(24, 2) = "HW"
                PZFeld(24, 3) = "H.-Wasser"
                PZFeld(24, 4) = "H.-Wasser"
                PZFeld(24, 5) = "17"

                PZFeld(25, 0) = "48"
                PZFeld(25, 1) = "BE"
                PZFeld(25, 2) = "GOB"
                PZFeld(25, 3) = "BECHER"
                PZFeld(25, 4) = "BECHER"
                PZFeld(25, 5) = "18"

                ' A separate cold array per instance, with the same content as in the other
                ' variants.
                PZFeld_Kalt = New String(1, 5) {}

                PZFeld_Kalt(0, 0) = "45"
                PZFeld_Kalt(0, 1) = "KW"
                PZFeld_Kalt(0, 2) = "KW"
                PZFeld_Kalt(0, 3) = "st.Wasser"
                PZFeld_Kalt(0, 4) = "st.Wasser"
                PZFeld_Kalt(0, 5) = "23"

                PZFeld_Kalt(1, 0) = "46"
                PZFeld_Kalt(1, 1) = "CO2W"
                PZFeld_Kalt(1, 2) = "CO2W"
                PZFeld_Kalt(1, 3) = "CO2-Wasser"
                PZFeld_Kalt(1, 4) = "CO2-Wasser"
                PZFeld_Kalt(1, 5) = "50"


            End Sub

        End Class

        ''' <summary>
        ''' Smallest table shown, 18 rows. Most products move to lower button numbers than in the
        ''' other variants, so the same short name maps to a different button here.
        ''' </summary>
        Public Class Variante4202
            ''' <summary>
            ''' Public writable field, set in New to a fresh 18-row array for each instance.
            ''' </summary>
            Public PZFeld As String(,)
            ''' <summary>
            ''' Gets the same two cold rows, 45 and 46, as the other variants.
            ''' </summary>
            Public PZFeld_Kalt As String(,)

            ''' <summary>
            ''' All 18 × 6 hot cells and 2 × 6 cold cells are assigned before New returns.
            ''' </summary>
            Sub New()


                ' Upper bounds 17 and 5 give 18 rows of 6 columns.
                PZFeld = New String(17, 5) {}

                ' Buttons 15/16 and the CAF1 pair with group 13 are the same here as in the larger
                ' tables.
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

                ' Button 17 is Espresso here but coffee in every other variant shown. Code that
                ' maps button numbers to products must select the variant's table first.
                PZFeld(2, 0) = "17"
                PZFeld(2, 1) = "ESP"
                PZFeld(2, 2) = "ESP"
                PZFeld(2, 3) = "Espresso"
                PZFeld(2, 4) = "Espresso"
                PZFeld(2, 5) = "37"

                ' Espresso keeps group 37 though its buttons drop from 19/20 to 17/18. In every
                ' variant shown, a product's group stays the same when its buttons move.
                PZFeld(3, 0) = "18"
                PZFeld(3, 1) = "ESPg"
                PZFeld(3, 2) = "ESPl"
                PZFeld(3, 3) = "Espresso"
                PZFeld(3, 4) = "Espresso"
                PZFeld(3, 5) = "37"

                ' Cafe au lait moves to buttons 21/22 here, which other variants give to Esp.Choc,
                ' and keeps group 21.
                PZFeld(4, 0) = "21"
                PZFeld(4, 1) = "CAL"
                PZFeld(4, 2) = "CAL"
                PZFeld(4, 3) = "Cafe au l."
                PZFeld(4, 4) = "Cafe au l."
                PZFeld(4, 5) = "21"

                PZFeld(5, 0) = "22"
                PZFeld(5, 1) = "CALg"
                PZFeld(5, 2) = "CALl"
                PZFeld(5, 3) = "Cafe au l."
                PZFeld(5, 4) = "Cafe au l."
                PZFeld(5, 5) = "21"

                ' Only two cappuccino pairs, CAP1 and CAP2, on buttons 23 to 26. A search here for
                ' CAP3 or its buttons finds nothing.
                PZFeld(6, 0) = "23"
                PZFeld(6, 1) = "CAP1"
                PZFeld(6, 2) = "CAP1"
                PZFeld(6, 3) = "Cappuccino"
                PZFeld(6, 4) = "Cappuccino"
                PZFeld(6, 5) = "20"

                PZFeld(7, 0) = "24"
                PZFeld(7, 1) = "CP1g"
                PZFeld(7, 2) = "CP1l"
                PZFeld(7, 3) = "Cappuccino"
                PZFeld(7, 4) = "Cappuccino"
                PZFeld(7, 5) = "20"

                PZFeld(8, 0) = "25"
                PZFeld(8, 1) = "CAP2"
                PZFeld(8, 2) = "CAP2"
                PZFeld(8, 3) = "Cappuccino"
                PZFeld(8, 4) = "Cappuccino"
                PZFeld(8, 5) = "20"

                PZFeld(9, 0) = "26"
                PZFeld(9, 1) = "CP2g"
                PZFeld(9, 2) = "CP2l"
                PZFeld(9, 3) = "Cappuccino"
                PZFeld(9, 4) = "Cappuccino"
                PZFeld(9, 5) = "20"

                ' Esp.Choc takes buttons 19/20 and sits after the cappuccino rows, again out of
                ' button order.
                PZFeld(10, 0) = "19"
                PZFeld(10, 1) = "ESCO"
                PZFeld(10, 2) = "EXCO"
                PZFeld(10, 3) = "Esp.Choc"
                PZFeld(10, 4) = "Esp.Choc"
                PZFeld(10, 5) = "39"

                PZFeld(11, 0) = "20"
                PZFeld(11, 1) = "ESCg"
                PZFeld(11, 2) = "EXCl"
                PZFeld(11, 3) = "Esp.Choc"
                PZFeld(11, 4) = "Esp.Choc"
                PZFeld(11, 5) = "39"

                ' ChocoMilk on 29/30 comes before chocolate on 27/28, so the reversed row order
                ' seen in the other variants holds here too.
                PZFeld(12, 0) = "29"
                PZFeld(12, 1) = "COM"
                PZFeld(12, 2) = "COM"
                PZFeld(12, 3) = "ChocoMilk"
                PZFeld(12, 4) = "ChocoMilk"
                PZFeld(12, 5) = "38"

                PZFeld(13, 0) = "30"
                PZFeld(13, 1) = "COMg"
                PZFeld(13, 2) = "COMl"
                PZFeld(13, 3) = "ChocoMilk"
                PZFeld(13, 4) = "ChocoMilk"
                PZFeld(13, 5) = "38"

                PZFeld(14, 0) = "27"
                PZFeld(14, 1) = "CHOC"
                PZFeld(14, 2) = "CHOC"
                PZFeld(14, 3) = "Schokolade"
                PZFeld(14, 4) = "Schokolade"
                PZFeld(14, 5) = "15"

                PZFeld(15, 0) = "28"
                PZFeld(15, 1) = "CHOg"
                PZFeld(15, 2) = "CHOl"
                PZFeld(15, 3) = "Schokolade"
                PZFeld(15, 4) = "Schokolade"
                PZFeld(15, 5) = "15"

                ' Hot water and cup keep 47/48 even though the buttons before them stop at 30.
                PZFeld(16, 0) = "47"
                ' Hot water is row 16 here, so its row index differs from Variante6304 (22) and
                ' from Variante7302 and Variante7303 (24).
                PZFeld(16, 1) = "HW"
                PZFeld(16, 2) = "HW"
                PZFeld(16, 3) = "H.-Wasser"
                PZFeld(16, 4) = "H.-Wasser"
                PZFeld(16, 5) = "17"

                PZFeld(17, 0) = "48"
                PZFeld(17, 1) = "BE"
                PZFeld(17, 2) = "GOB"
                PZFeld(17, 3) = "BECHER"
                PZFeld(17, 4) = "BECHER"
                PZFeld(17, 5) = "18"


                ' Same two-row cold table as in the other variants, built fresh for each instance.
                PZFeld_Kalt = New String(1, 5) {}

                PZFeld_Kalt(0, 0) = "45"
                PZFeld_Kalt(0, 1) = "KW"
                PZFeld_Kalt(0, 2) = "KW"
                PZFeld_Kalt(0, 3) = "st.Wasser"
                PZFeld_Kalt(0, 4) = "st.Wasser"
                PZFeld_Kalt(0, 5) = "23"

                ' The CO2W row with group 50 closes the cold table, as in every constructor shown.
                PZFeld_Kalt(1, 0) = "46"
                PZFeld_Kalt(1, 1) = "CO2W"
                PZFeld_Kalt(1, 2) = "CO2W"
                PZFeld_Kalt(1, 3) = "CO2-Wasser"
                PZFeld_Kalt(1, 4) = "CO2-Wasser"
                PZFeld_Kalt(1, 5) = "50"


            End Sub

        End Class
        Partial Public Class Variante7304

            ''' <summary>
            ''' Declares the same two table fields as the other variants, so code that reads PZFeld
            ''' and PZFeld_Kalt can handle every variant the same way.
            ''' </summary>
            Public PZFeld As String(,)
            ''' <summary>
            ''' Like any reference field, this is Nothing until an array is assigned. Reading
            ''' PZFeld_Kalt(0, 0) before that throws NullReferenceException, not
            ''' IndexOutOfRangeException.
            ''' </summary>
            Public PZFeld_Kalt As String(,)
        End Class
    End Class

End Class
