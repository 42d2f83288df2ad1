' Holds fixed lookup tables of product selection codes for several variants. Each nested class
' fills its own pair of two-dimensional string arrays when it is constructed. PZFeld holds 34
' product rows and PZFeld_Kalt holds two more rows. Both use six columns: a numeric code as text,
' two short codes, two display names and a second numeric value. Nothing is computed here; a
' caller creates the variant class it needs and reads cells by row and column. The variants share
' the column layout but list different products under different codes, so the same row index can
' name different products in different variants.
Option Explicit On
Partial Public Class HGPZKurzbezeichner

    Partial Public Class ChoiceCodes

        Partial Public Class Variante5303

            ''' <summary>
            ''' Fills both tables from literal values. The constructor takes no input and cannot
            ''' fail on data, so each new instance starts with the same contents.
            ''' </summary>
            Public Sub New()

                ' ReDim gives upper bounds, not sizes, so this makes 34 rows (0 to 33) by 6
                ' columns (0 to 5). Assigning to PZFeld before this line would throw, because an
                ' undimensioned array field is Nothing. Column 0 holds every number from 15 to 48
                ' exactly once, but not in row order. For example, code "21" sits at row 20, not
                ' at row 6 (21 minus 15). A lookup by code must therefore scan column 0 rather
                ' than compute a row index.
                ReDim PZFeld(33, 5)
                ' Rows 0 to 31 come in pairs. The even row is the base entry and the odd row below
                ' it has the next column-0 code. The odd row also has a column-1 short code ending
                ' in "g" and a column-2 short code ending in "l". Both rows of a pair share
                ' columns 3 to 5. Here, rows 0 and 1 carry codes "15" and "16" and share value
                ' "13". Columns 3 and 4 hold the same text in every row of all tables here.
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
                ' In this variant, rows 4 and 5 hold the third Kaffee pair with codes "45" and
                ' "46". This places two high codes ahead of "19" in row order. A scan for "45"
                ' stops at row 4 and returns column-5 value "43".
                PZFeld(4, 0) = "45" : PZFeld(4, 1) = "CAF3" : PZFeld(4, 2) = "COF3" : PZFeld(4, 3) = "Kaffee" : PZFeld(4, 4) = "Kaffee" : PZFeld(4, 5) = "43"
                PZFeld(5, 0) = "46" : PZFeld(5, 1) = "CA3g" : PZFeld(5, 2) = "CO3l" : PZFeld(5, 3) = "Kaffee" : PZFeld(5, 4) = "Kaffee" : PZFeld(5, 5) = "43"
                PZFeld(6, 0) = "19" : PZFeld(6, 1) = "ESP" : PZFeld(6, 2) = "ESP" : PZFeld(6, 3) = "Espresso" : PZFeld(6, 4) = "Espresso" : PZFeld(6, 5) = "37"
                PZFeld(7, 0) = "20" : PZFeld(7, 1) = "ESPg" : PZFeld(7, 2) = "ESPl" : PZFeld(7, 3) = "Espresso" : PZFeld(7, 4) = "Espresso" : PZFeld(7, 5) = "37"
                ' Column 5 is not unique. All six Cappuccino rows (8 to 13) carry "20", so reading
                ' column 5 alone cannot tell which Cappuccino row was matched. Column 0 or the
                ' short codes in columns 1 and 2 can.
                PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP1" : PZFeld(8, 2) = "CAP1" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP1g" : PZFeld(9, 2) = "CP1l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAP2" : PZFeld(10, 2) = "CAP2" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
                PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CP2g" : PZFeld(11, 2) = "CP2l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
                PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAP3" : PZFeld(12, 2) = "CAP3" : PZFeld(12, 3) = "Cappuccino" : PZFeld(12, 4) = "Cappuccino" : PZFeld(12, 5) = "20"
                PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CP3g" : PZFeld(13, 2) = "CP3l" : PZFeld(13, 3) = "Cappuccino" : PZFeld(13, 4) = "Cappuccino" : PZFeld(13, 5) = "20"
                ' Columns 1 and 2 may differ for the same product ("ESCO" against "EXCO"), so a
                ' lookup by short code must search the column it was given.
                PZFeld(14, 0) = "29" : PZFeld(14, 1) = "ESCO" : PZFeld(14, 2) = "EXCO" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
                PZFeld(15, 0) = "30" : PZFeld(15, 1) = "ESCg" : PZFeld(15, 2) = "EXCl" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
                PZFeld(16, 0) = "31" : PZFeld(16, 1) = "ESC2" : PZFeld(16, 2) = "EXC2" : PZFeld(16, 3) = "Esp.Choc" : PZFeld(16, 4) = "Esp.Choc" : PZFeld(16, 5) = "39"
                PZFeld(17, 0) = "32" : PZFeld(17, 1) = "ES2g" : PZFeld(17, 2) = "EX2l" : PZFeld(17, 3) = "Esp.Choc" : PZFeld(17, 4) = "Esp.Choc" : PZFeld(17, 5) = "39"
                PZFeld(18, 0) = "33" : PZFeld(18, 1) = "AMI" : PZFeld(18, 2) = "AMI" : PZFeld(18, 3) = "Americano" : PZFeld(18, 4) = "Americano" : PZFeld(18, 5) = "47"
                PZFeld(19, 0) = "34" : PZFeld(19, 1) = "AMIg" : PZFeld(19, 2) = "AMIl" : PZFeld(19, 3) = "Americano" : PZFeld(19, 4) = "Americano" : PZFeld(19, 5) = "47"
                PZFeld(20, 0) = "21" : PZFeld(20, 1) = "CAL" : PZFeld(20, 2) = "CAL" : PZFeld(20, 3) = "Cafe au l." : PZFeld(20, 4) = "Cafe au l." : PZFeld(20, 5) = "21"
                PZFeld(21, 0) = "22" : PZFeld(21, 1) = "CALg" : PZFeld(21, 2) = "CALl" : PZFeld(21, 3) = "Cafe au l." : PZFeld(21, 4) = "Cafe au l." : PZFeld(21, 5) = "21"
                PZFeld(22, 0) = "35" : PZFeld(22, 1) = "CHOC" : PZFeld(22, 2) = "CHOC" : PZFeld(22, 3) = "Schokolade" : PZFeld(22, 4) = "Schokolade" : PZFeld(22, 5) = "15"
                PZFeld(23, 0) = "36" : PZFeld(23, 1) = "CHOg" : PZFeld(23, 2) = "CHOl" : PZFeld(23, 3) = "Schokolade" : PZFeld(23, 4) = "Schokolade" : PZFeld(23, 5) = "15"
                PZFeld(24, 0) = "37" : PZFeld(24, 1) = "COM" : PZFeld(24, 2) = "COM" : PZFeld(24, 3) = "ChocoMilk" : PZFeld(24, 4) = "ChocoMilk" : PZFeld(24, 5) = "38"
                PZFeld(25, 0) = "38" : PZFeld(25, 1) = "COMg" : PZFeld(25, 2) = "COMl" : PZFeld(25, 3) = "ChocoMilk" : PZFeld(25, 4) = "ChocoMilk" : PZFeld(25, 5) = "38"
                PZFeld(26, 0) = "39" : PZFeld(26, 1) = "MIL" : PZFeld(26, 2) = "MIL" : PZFeld(26, 3) = "Milch" : PZFeld(26, 4) = "Milch" : PZFeld(26, 5) = "48"
                PZFeld(27, 0) = "40" : PZFeld(27, 1) = "MILg" : PZFeld(27, 2) = "MILl" : PZFeld(27, 3) = "Milch" : PZFeld(27, 4) = "Milch" : PZFeld(27, 5) = "48"
                ' The two short-code columns differ in more than the suffix here. Column 1 reads
                ' "BOU" and column 2 reads "SOUP", while both name columns read "Suppe".
                PZFeld(28, 0) = "41" : PZFeld(28, 1) = "BOU" : PZFeld(28, 2) = "SOUP" : PZFeld(28, 3) = "Suppe" : PZFeld(28, 4) = "Suppe" : PZFeld(28, 5) = "16"
                PZFeld(29, 0) = "42" : PZFeld(29, 1) = "BOUg" : PZFeld(29, 2) = "SOUl" : PZFeld(29, 3) = "Suppe" : PZFeld(29, 4) = "Suppe" : PZFeld(29, 5) = "16"
                ' Rows 30 and 31 give this variant its Cap.Spez. pair with codes "43" and "44".
                ' The other filled variants use these rows and codes for different products.
                PZFeld(30, 0) = "43" : PZFeld(30, 1) = "CSP1" : PZFeld(30, 2) = "CSP1" : PZFeld(30, 3) = "Cap.Spez." : PZFeld(30, 4) = "Cap.Spez." : PZFeld(30, 5) = "30"
                PZFeld(31, 0) = "44" : PZFeld(31, 1) = "CS1g" : PZFeld(31, 2) = "CS1l" : PZFeld(31, 3) = "Cap.Spez." : PZFeld(31, 4) = "Cap.Spez." : PZFeld(31, 5) = "30"
                ' The last two rows are single entries, not a pair. "47" and "48" have different
                ' names and different column-5 values ("17" and "18"). Each PZFeld table shown
                ' ends with these same two rows.
                PZFeld(32, 0) = "47" : PZFeld(32, 1) = "HW" : PZFeld(32, 2) = "HW" : PZFeld(32, 3) = "H.-Wasser" : PZFeld(32, 4) = "H.-Wasser" : PZFeld(32, 5) = "17"
                PZFeld(33, 0) = "48" : PZFeld(33, 1) = "BE" : PZFeld(33, 2) = "GOB" : PZFeld(33, 3) = "BECHER" : PZFeld(33, 4) = "BECHER" : PZFeld(33, 5) = "18"

                ' The second table has 2 rows by 6 columns and uses the same column layout as
                ' PZFeld. Its codes "39" and "40" also appear in PZFeld here, on the Milch rows 26
                ' and 27. A search by column-0 code therefore gets different answers depending on
                ' which table it scans.
                ReDim PZFeld_Kalt(1, 5)
                PZFeld_Kalt(0, 0) = "39" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
                PZFeld_Kalt(1, 0) = "40" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class
        ''' <summary>
        ''' Uses the same column layout and pairing as Variante5303 and declares its two table
        ''' fields itself. The products differ: no third Kaffee pair, a Tee pair and a Macchiato
        ''' pair instead of Cap.Spez. Rows from Espresso onward therefore sit two rows earlier than
        ''' in Variante5303.
        ''' </summary>
        Public Class Variante5304

            ''' <summary>
            ''' Product table, 34 rows by 6 columns once the constructor has run. Because it is a
            ''' public field, callers read and write the same array the instance holds.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Two-row table with the same six-column layout, filled by the constructor after
            ''' PZFeld.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills both tables with literal values, in the same order and manner as Variante5303.
            ''' </summary>
            Public Sub New()

                ReDim PZFeld(33, 5)
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
                ' Here Espresso is at rows 4 and 5 with codes "19" and "20". In Variante5303 the
                ' same codes sit at rows 6 and 7, so row indices do not carry over between
                ' variants.
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "ESP" : PZFeld(4, 2) = "ESP" : PZFeld(4, 3) = "Espresso" : PZFeld(4, 4) = "Espresso" : PZFeld(4, 5) = "37"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "ESPg" : PZFeld(5, 2) = "ESPl" : PZFeld(5, 3) = "Espresso" : PZFeld(5, 4) = "Espresso" : PZFeld(5, 5) = "37"
                PZFeld(6, 0) = "23" : PZFeld(6, 1) = "CAP1" : PZFeld(6, 2) = "CAP1" : PZFeld(6, 3) = "Cappuccino" : PZFeld(6, 4) = "Cappuccino" : PZFeld(6, 5) = "20"
                PZFeld(7, 0) = "24" : PZFeld(7, 1) = "CP1g" : PZFeld(7, 2) = "CP1l" : PZFeld(7, 3) = "Cappuccino" : PZFeld(7, 4) = "Cappuccino" : PZFeld(7, 5) = "20"
                PZFeld(8, 0) = "25" : PZFeld(8, 1) = "CAP2" : PZFeld(8, 2) = "CAP2" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "26" : PZFeld(9, 1) = "CP2g" : PZFeld(9, 2) = "CP2l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                PZFeld(10, 0) = "27" : PZFeld(10, 1) = "CAP3" : PZFeld(10, 2) = "CAP3" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
                PZFeld(11, 0) = "28" : PZFeld(11, 1) = "CP3g" : PZFeld(11, 2) = "CP3l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
                PZFeld(12, 0) = "29" : PZFeld(12, 1) = "ESCO" : PZFeld(12, 2) = "EXCO" : PZFeld(12, 3) = "Esp.Choc" : PZFeld(12, 4) = "Esp.Choc" : PZFeld(12, 5) = "39"
                PZFeld(13, 0) = "30" : PZFeld(13, 1) = "ESCg" : PZFeld(13, 2) = "EXCl" : PZFeld(13, 3) = "Esp.Choc" : PZFeld(13, 4) = "Esp.Choc" : PZFeld(13, 5) = "39"
                PZFeld(14, 0) = "31" : PZFeld(14, 1) = "ESC2" : PZFeld(14, 2) = "EXC2" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
                PZFeld(15, 0) = "32" : PZFeld(15, 1) = "ES2g" : PZFeld(15, 2) = "EX2l" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
                PZFeld(16, 0) = "33" : PZFeld(16, 1) = "AMI" : PZFeld(16, 2) = "AMI" : PZFeld(16, 3) = "Americano" : PZFeld(16, 4) = "Americano" : PZFeld(16, 5) = "47"
                PZFeld(17, 0) = "34" : PZFeld(17, 1) = "AMIg" : PZFeld(17, 2) = "AMIl" : PZFeld(17, 3) = "Americano" : PZFeld(17, 4) = "Americano" : PZFeld(17, 5) = "47"
                PZFeld(18, 0) = "21" : PZFeld(18, 1) = "CAL" : PZFeld(18, 2) = "CAL" : PZFeld(18, 3) = "Cafe au l." : PZFeld(18, 4) = "Cafe au l." : PZFeld(18, 5) = "21"
                PZFeld(19, 0) = "22" : PZFeld(19, 1) = "CALg" : PZFeld(19, 2) = "CALl" : PZFeld(19, 3) = "Cafe au l." : PZFeld(19, 4) = "Cafe au l." : PZFeld(19, 5) = "21"
                PZFeld(20, 0) = "35" : PZFeld(20, 1) = "CHOC" : PZFeld(20, 2) = "CHOC" : PZFeld(20, 3) = "Schokolade" : PZFeld(20, 4) = "Schokolade" : PZFeld(20, 5) = "15"
                PZFeld(21, 0) = "36" : PZFeld(21, 1) = "CHOg" : PZFeld(21, 2) = "CHOl" : PZFeld(21, 3) = "Schokolade" : PZFeld(21, 4) = "Schokolade" : PZFeld(21, 5) = "15"
                PZFeld(22, 0) = "37" : PZFeld(22, 1) = "COM" : PZFeld(22, 2) = "COM" : PZFeld(22, 3) = "ChocoMilk" : PZFeld(22, 4) = "ChocoMilk" : PZFeld(22, 5) = "38"
                PZFeld(23, 0) = "38" : PZFeld(23, 1) = "COMg" : PZFeld(23, 2) = "COMl" : PZFeld(23, 3) = "ChocoMilk" : PZFeld(23, 4) = "ChocoMilk" : PZFeld(23, 5) = "38"
                PZFeld(24, 0) = "39" : PZFeld(24, 1) = "MIL" : PZFeld(24, 2) = "MIL" : PZFeld(24, 3) = "Milch" : PZFeld(24, 4) = "Milch" : PZFeld(24, 5) = "48"
                PZFeld(25, 0) = "40" : PZFeld(25, 1) = "MILg" : PZFeld(25, 2) = "MILl" : PZFeld(25, 3) = "Milch" : PZFeld(25, 4) = "Milch" : PZFeld(25, 5) = "48"
                PZFeld(26, 0) = "41" : PZFeld(26, 1) = "BOU" : PZFeld(26, 2) = "SOUP" : PZFeld(26, 3) = "Suppe" : PZFeld(26, 4) = "Suppe" : PZFeld(26, 5) = "16"
                PZFeld(27, 0) = "42" : PZFeld(27, 1) = "BOUg" : PZFeld(27, 2) = "SOUl" : PZFeld(27, 3) = "Suppe" : PZFeld(27, 4) = "Suppe" : PZFeld(27, 5) = "16"
                ' Rows 28 and 29 hold the Tee pair under codes "43" and "44". Variante5303 uses
                ' those codes for its Cap.Spez. pair.
                PZFeld(28, 0) = "43" : PZFeld(28, 1) = "TEE1" : PZFeld(28, 2) = "TEA1" : PZFeld(28, 3) = "Tee" : PZFeld(28, 4) = "Tee" : PZFeld(28, 5) = "31"
                PZFeld(29, 0) = "44" : PZFeld(29, 1) = "TE1g" : PZFeld(29, 2) = "TE1l" : PZFeld(29, 3) = "Tee" : PZFeld(29, 4) = "Tee" : PZFeld(29, 5) = "31"
                ' The Macchiato pair takes codes "45" and "46", which Variante5303 gives to its
                ' third Kaffee pair. Column 5 is "25" for both rows.
                PZFeld(30, 0) = "45" : PZFeld(30, 1) = "MAC" : PZFeld(30, 2) = "MAC" : PZFeld(30, 3) = "Macchiato" : PZFeld(30, 4) = "Macchiato" : PZFeld(30, 5) = "25"
                PZFeld(31, 0) = "46" : PZFeld(31, 1) = "MACg" : PZFeld(31, 2) = "MACl" : PZFeld(31, 3) = "Macchiato" : PZFeld(31, 4) = "Macchiato" : PZFeld(31, 5) = "25"
                PZFeld(32, 0) = "47" : PZFeld(32, 1) = "HW" : PZFeld(32, 2) = "HW" : PZFeld(32, 3) = "H.-Wasser" : PZFeld(32, 4) = "H.-Wasser" : PZFeld(32, 5) = "17"
                PZFeld(33, 0) = "48" : PZFeld(33, 1) = "BE" : PZFeld(33, 2) = "GOB" : PZFeld(33, 3) = "BECHER" : PZFeld(33, 4) = "BECHER" : PZFeld(33, 5) = "18"

                ' Same two rows and codes as in Variante5303. Again "39" and "40" match the
                ' column-0 codes of this variant's Milch rows (24 and 25).
                ReDim PZFeld_Kalt(1, 5)
                PZFeld_Kalt(0, 0) = "39" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
                PZFeld_Kalt(1, 0) = "40" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class

        ''' <summary>
        ''' Third filled variant with the same layout and pairing. Codes 33 to 46 are assigned
        ''' differently from the other two variants. Its second table also uses different codes.
        ''' </summary>
        Public Class Variante4201

            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills both tables with literal values, like the other filled variants.
            ''' </summary>
            Public Sub New()

                ReDim PZFeld(33, 5)
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "ESP" : PZFeld(4, 2) = "ESP" : PZFeld(4, 3) = "Espresso" : PZFeld(4, 4) = "Espresso" : PZFeld(4, 5) = "37"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "ESPg" : PZFeld(5, 2) = "ESPl" : PZFeld(5, 3) = "Espresso" : PZFeld(5, 4) = "Espresso" : PZFeld(5, 5) = "37"
                PZFeld(6, 0) = "23" : PZFeld(6, 1) = "CAP1" : PZFeld(6, 2) = "CAP1" : PZFeld(6, 3) = "Cappuccino" : PZFeld(6, 4) = "Cappuccino" : PZFeld(6, 5) = "20"
                PZFeld(7, 0) = "24" : PZFeld(7, 1) = "CP1g" : PZFeld(7, 2) = "CP1l" : PZFeld(7, 3) = "Cappuccino" : PZFeld(7, 4) = "Cappuccino" : PZFeld(7, 5) = "20"
                PZFeld(8, 0) = "25" : PZFeld(8, 1) = "CAP2" : PZFeld(8, 2) = "CAP2" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "26" : PZFeld(9, 1) = "CP2g" : PZFeld(9, 2) = "CP2l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                PZFeld(10, 0) = "27" : PZFeld(10, 1) = "CAP3" : PZFeld(10, 2) = "CAP3" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
                PZFeld(11, 0) = "28" : PZFeld(11, 1) = "CP3g" : PZFeld(11, 2) = "CP3l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
                PZFeld(12, 0) = "29" : PZFeld(12, 1) = "ESCO" : PZFeld(12, 2) = "EXCO" : PZFeld(12, 3) = "Esp.Choc" : PZFeld(12, 4) = "Esp.Choc" : PZFeld(12, 5) = "39"
                PZFeld(13, 0) = "30" : PZFeld(13, 1) = "ESCg" : PZFeld(13, 2) = "EXCl" : PZFeld(13, 3) = "Esp.Choc" : PZFeld(13, 4) = "Esp.Choc" : PZFeld(13, 5) = "39"
                PZFeld(14, 0) = "31" : PZFeld(14, 1) = "ESC2" : PZFeld(14, 2) = "EXC2" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
                PZFeld(15, 0) = "32" : PZFeld(15, 1) = "ES2g" : PZFeld(15, 2) = "EX2l" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
                ' Americano carries codes "35" and "36" here, while the other two variants give it
                ' "33" and "34". A scan for "35" in this class returns the Americano row 16 with
                ' column-5 value "47", not a Schokolade row.
                PZFeld(16, 0) = "35" : PZFeld(16, 1) = "AMI" : PZFeld(16, 2) = "AMI" : PZFeld(16, 3) = "Americano" : PZFeld(16, 4) = "Americano" : PZFeld(16, 5) = "47"
                PZFeld(17, 0) = "36" : PZFeld(17, 1) = "AMIg" : PZFeld(17, 2) = "AMIl" : PZFeld(17, 3) = "Americano" : PZFeld(17, 4) = "Americano" : PZFeld(17, 5) = "47"
                PZFeld(18, 0) = "21" : PZFeld(18, 1) = "CAL" : PZFeld(18, 2) = "CAL" : PZFeld(18, 3) = "Cafe au l." : PZFeld(18, 4) = "Cafe au l." : PZFeld(18, 5) = "21"
                PZFeld(19, 0) = "22" : PZFeld(19, 1) = "CALg" : PZFeld(19, 2) = "CALl" : PZFeld(19, 3) = "Cafe au l." : PZFeld(19, 4) = "Cafe au l." : PZFeld(19, 5) = "21"
                ' Because Americano moved up, every pair from Schokolade to Milch is shifted by
                ' two codes compared with the other variants. Schokolade is "37"/"38", ChocoMilk
                ' "39"/"40" and Milch "41"/"42".
                PZFeld(20, 0) = "37" : PZFeld(20, 1) = "CHOC" : PZFeld(20, 2) = "CHOC" : PZFeld(20, 3) = "Schokolade" : PZFeld(20, 4) = "Schokolade" : PZFeld(20, 5) = "15"
                PZFeld(21, 0) = "38" : PZFeld(21, 1) = "CHOg" : PZFeld(21, 2) = "CHOl" : PZFeld(21, 3) = "Schokolade" : PZFeld(21, 4) = "Schokolade" : PZFeld(21, 5) = "15"
                PZFeld(22, 0) = "39" : PZFeld(22, 1) = "COM" : PZFeld(22, 2) = "COM" : PZFeld(22, 3) = "ChocoMilk" : PZFeld(22, 4) = "ChocoMilk" : PZFeld(22, 5) = "38"
                PZFeld(23, 0) = "40" : PZFeld(23, 1) = "COMg" : PZFeld(23, 2) = "COMl" : PZFeld(23, 3) = "ChocoMilk" : PZFeld(23, 4) = "ChocoMilk" : PZFeld(23, 5) = "38"
                PZFeld(24, 0) = "41" : PZFeld(24, 1) = "MIL" : PZFeld(24, 2) = "MIL" : PZFeld(24, 3) = "Milch" : PZFeld(24, 4) = "Milch" : PZFeld(24, 5) = "48"
                PZFeld(25, 0) = "42" : PZFeld(25, 1) = "MILg" : PZFeld(25, 2) = "MILl" : PZFeld(25, 3) = "Milch" : PZFeld(25, 4) = "Milch" : PZFeld(25, 5) = "48"
                ' Cap.Spez. appears with short codes "CSP2" and "CS2g"/"CS2l", unlike the "CSP1"
                ' entries of Variante5303, under codes "43" and "44".
                PZFeld(26, 0) = "43" : PZFeld(26, 1) = "CSP2" : PZFeld(26, 2) = "CSP2" : PZFeld(26, 3) = "Cap.Spez." : PZFeld(26, 4) = "Cap.Spez." : PZFeld(26, 5) = "30"
                PZFeld(27, 0) = "44" : PZFeld(27, 1) = "CS2g" : PZFeld(27, 2) = "CS2l" : PZFeld(27, 3) = "Cap.Spez." : PZFeld(27, 4) = "Cap.Spez." : PZFeld(27, 5) = "30"
                ' Macchiato takes the codes "33" and "34" that Americano gave up, but it is placed
                ' at rows 28 and 29. Row order and code order differ here too.
                PZFeld(28, 0) = "33" : PZFeld(28, 1) = "MAC" : PZFeld(28, 2) = "MAC" : PZFeld(28, 3) = "Macchiato" : PZFeld(28, 4) = "Macchiato" : PZFeld(28, 5) = "25"
                PZFeld(29, 0) = "34" : PZFeld(29, 1) = "MACg" : PZFeld(29, 2) = "MACl" : PZFeld(29, 3) = "Macchiato" : PZFeld(29, 4) = "Macchiato" : PZFeld(29, 5) = "25"
                ' The Esp.Macch. pair fills codes "45" and "46" with column-5 value "19". In
                ' column 2 of the base row, "EsMA" differs from column 1's "ESMA" only by letter
                ' case, so a case-sensitive comparison treats them as different strings.
                PZFeld(30, 0) = "45" : PZFeld(30, 1) = "ESMA" : PZFeld(30, 2) = "EsMA" : PZFeld(30, 3) = "Esp.Macch." : PZFeld(30, 4) = "Esp.Macch." : PZFeld(30, 5) = "19"
                PZFeld(31, 0) = "46" : PZFeld(31, 1) = "ESMg" : PZFeld(31, 2) = "ESMl" : PZFeld(31, 3) = "Esp.Macch." : PZFeld(31, 4) = "Esp.Macch." : PZFeld(31, 5) = "19"
                PZFeld(32, 0) = "47" : PZFeld(32, 1) = "HW" : PZFeld(32, 2) = "HW" : PZFeld(32, 3) = "H.-Wasser" : PZFeld(32, 4) = "H.-Wasser" : PZFeld(32, 5) = "17"
                PZFeld(33, 0) = "48" : PZFeld(33, 1) = "BE" : PZFeld(33, 2) = "GOB" : PZFeld(33, 3) = "BECHER" : PZFeld(33, 4) = "BECHER" : PZFeld(33, 5) = "18"

                ' The cold-water rows use codes "41" and "42" in this variant. These again equal
                ' the codes of this variant's Milch rows (24 and 25), while the column 1 to 5
                ' values match the other variants.
                ReDim PZFeld_Kalt(1, 5)
                PZFeld_Kalt(0, 0) = "41" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
                PZFeld_Kalt(1, 0) = "42" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class

        Partial Public Class Variante3201

            ''' <summary>
            ''' Declares the same two table fields, with the same types as the other variants, so
            ''' code that reads PZFeld and PZFeld_Kalt can handle this class in the same way.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Second table field, declared alongside PZFeld with the same two-dimensional string
            ''' type.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

        End Class

    End Class

End Class
