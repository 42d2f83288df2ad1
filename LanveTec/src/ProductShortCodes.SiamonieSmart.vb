' Holds fixed lookup tables that map numeric selection codes to abbreviations and labels. Each
' beverage variant class fills its own PZFeld array in its constructor, so a variant's table
' exists only after an instance is created. SiamonieSmart's shared constructor fills
' FixedSelectionCodes once, before that class is first used. Every row has six columns: a number
' stored as text in column 0, two abbreviations in columns 1 and 2, two labels in columns 3 and 4,
' and another number stored as text in column 5. The same column 0 code names different drinks in
' different variants, so a caller must pick the variant's table before looking a code up.
Partial Public Class HGPZKurzbezeichner

    Partial Public Class Piacere

        Partial Public Class Variante2103

            ''' <summary>
            ''' Builds this variant's table from scratch each time an instance is created. Every
            ''' cell of the array is assigned below, so no entry is left as Nothing.
            ''' </summary>
            Public Sub New()
                ' Upper bounds 33 and 5 give rows 0 to 33 and columns 0 to 5, which is 34 rows of
                ' 6 cells. ReDim without Preserve discards any array that was there before.
                ReDim PZFeld(33, 5)
                ' Columns 3 and 4 hold the same label in every row of this table. The
                ' abbreviations in columns 1 and 2 may differ, as with CAF1 and COF1 here.
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                ' Rows mostly come in pairs. The second row of a pair keeps the labels and the
                ' column 5 value of the first and switches to a suffixed abbreviation. Here
                ' CAF1/COF1 becomes CA1g/CO1l.
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                ' Column 0 rises by one per row, from "15" at row 0 to "48" at row 33. In this
                ' table the code is therefore always the row index plus 15. For example, row 2
                ' holds "17".
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "ESP" : PZFeld(2, 2) = "ESP" : PZFeld(2, 3) = "Espresso" : PZFeld(2, 4) = "Espresso" : PZFeld(2, 5) = "37"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "ESPg" : PZFeld(3, 2) = "ESPl" : PZFeld(3, 3) = "Espresso" : PZFeld(3, 4) = "Espresso" : PZFeld(3, 5) = "37"
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAP1" : PZFeld(4, 2) = "CAP1" : PZFeld(4, 3) = "Cappuccino" : PZFeld(4, 4) = "Cappuccino" : PZFeld(4, 5) = "20"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CP1g" : PZFeld(5, 2) = "CP1l" : PZFeld(5, 3) = "Cappuccino" : PZFeld(5, 4) = "Cappuccino" : PZFeld(5, 5) = "20"
                ' CAP1 and CAP2 rows both carry the label Cappuccino and the value "20". Only
                ' columns 0 to 2 tell them apart.
                PZFeld(6, 0) = "21" : PZFeld(6, 1) = "CAP2" : PZFeld(6, 2) = "CAP2" : PZFeld(6, 3) = "Cappuccino" : PZFeld(6, 4) = "Cappuccino" : PZFeld(6, 5) = "20"
                PZFeld(7, 0) = "22" : PZFeld(7, 1) = "CP2g" : PZFeld(7, 2) = "CP2l" : PZFeld(7, 3) = "Cappuccino" : PZFeld(7, 4) = "Cappuccino" : PZFeld(7, 5) = "20"
                PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAL" : PZFeld(8, 2) = "CAL" : PZFeld(8, 3) = "Cafe au l." : PZFeld(8, 4) = "Cafe au l." : PZFeld(8, 5) = "21"
                PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CALg" : PZFeld(9, 2) = "CALl" : PZFeld(9, 3) = "Cafe au l." : PZFeld(9, 4) = "Cafe au l." : PZFeld(9, 5) = "21"
                PZFeld(10, 0) = "25" : PZFeld(10, 1) = "MAC" : PZFeld(10, 2) = "MAC" : PZFeld(10, 3) = "Macchiato" : PZFeld(10, 4) = "Macchiato" : PZFeld(10, 5) = "25"
                PZFeld(11, 0) = "26" : PZFeld(11, 1) = "MACg" : PZFeld(11, 2) = "MACl" : PZFeld(11, 3) = "Macchiato" : PZFeld(11, 4) = "Macchiato" : PZFeld(11, 5) = "25"
                ' The column 5 value belongs to the drink and not to the row position. Schokolade
                ' carries "15" here and in every other variant table, wherever its row sits.
                PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CHOC" : PZFeld(12, 2) = "CHOC" : PZFeld(12, 3) = "Schokolade" : PZFeld(12, 4) = "Schokolade" : PZFeld(12, 5) = "15"
                PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CHOg" : PZFeld(13, 2) = "CHOl" : PZFeld(13, 3) = "Schokolade" : PZFeld(13, 4) = "Schokolade" : PZFeld(13, 5) = "15"
                PZFeld(14, 0) = "29" : PZFeld(14, 1) = "COM" : PZFeld(14, 2) = "COM" : PZFeld(14, 3) = "ChocoMilk" : PZFeld(14, 4) = "ChocoMilk" : PZFeld(14, 5) = "38"
                PZFeld(15, 0) = "30" : PZFeld(15, 1) = "COMg" : PZFeld(15, 2) = "COMl" : PZFeld(15, 3) = "ChocoMilk" : PZFeld(15, 4) = "ChocoMilk" : PZFeld(15, 5) = "38"
                PZFeld(16, 0) = "31" : PZFeld(16, 1) = "ESMA" : PZFeld(16, 2) = "ESMA" : PZFeld(16, 3) = "Esp.Macch." : PZFeld(16, 4) = "Esp.Macch." : PZFeld(16, 5) = "19"
                PZFeld(17, 0) = "32" : PZFeld(17, 1) = "ESMg" : PZFeld(17, 2) = "ESMl" : PZFeld(17, 3) = "Esp.Macch." : PZFeld(17, 4) = "Esp.Macch." : PZFeld(17, 5) = "19"
                PZFeld(18, 0) = "33" : PZFeld(18, 1) = "ESCO" : PZFeld(18, 2) = "EXCO" : PZFeld(18, 3) = "Esp.Choc" : PZFeld(18, 4) = "Esp.Choc" : PZFeld(18, 5) = "39"
                PZFeld(19, 0) = "34" : PZFeld(19, 1) = "ESCg" : PZFeld(19, 2) = "EXCl" : PZFeld(19, 3) = "Esp.Choc" : PZFeld(19, 4) = "Esp.Choc" : PZFeld(19, 5) = "39"
                ' MIL and MLT rows share the label Milch but carry "48" and "30" in column 5. A
                ' label alone therefore cannot identify a row.
                PZFeld(20, 0) = "35" : PZFeld(20, 1) = "MIL" : PZFeld(20, 2) = "MIL" : PZFeld(20, 3) = "Milch" : PZFeld(20, 4) = "Milch" : PZFeld(20, 5) = "48"
                PZFeld(21, 0) = "36" : PZFeld(21, 1) = "MILg" : PZFeld(21, 2) = "MILl" : PZFeld(21, 3) = "Milch" : PZFeld(21, 4) = "Milch" : PZFeld(21, 5) = "48"
                PZFeld(22, 0) = "37" : PZFeld(22, 1) = "MLT" : PZFeld(22, 2) = "MLT" : PZFeld(22, 3) = "Milch" : PZFeld(22, 4) = "Milch" : PZFeld(22, 5) = "30"
                PZFeld(23, 0) = "38" : PZFeld(23, 1) = "MLTg" : PZFeld(23, 2) = "MLTl" : PZFeld(23, 3) = "Milch" : PZFeld(23, 4) = "Milch" : PZFeld(23, 5) = "30"
                PZFeld(24, 0) = "39" : PZFeld(24, 1) = "AMI" : PZFeld(24, 2) = "AMI" : PZFeld(24, 3) = "Americano" : PZFeld(24, 4) = "Americano" : PZFeld(24, 5) = "47"
                PZFeld(25, 0) = "40" : PZFeld(25, 1) = "AMIg" : PZFeld(25, 2) = "AMIl" : PZFeld(25, 3) = "Americano" : PZFeld(25, 4) = "Americano" : PZFeld(25, 5) = "47"
                ' HW and the following DPF row are single rows with no suffixed partner. The
                ' pairing pattern is a habit of the data, not something code can count on when
                ' computing row positions.
                PZFeld(26, 0) = "41" : PZFeld(26, 1) = "HW" : PZFeld(26, 2) = "HW" : PZFeld(26, 3) = "H.-Wasser" : PZFeld(26, 4) = "H.-Wasser" : PZFeld(26, 5) = "17"
                PZFeld(27, 0) = "42" : PZFeld(27, 1) = "DPF" : PZFeld(27, 2) = "DPF" : PZFeld(27, 3) = "Dampfausg." : PZFeld(27, 4) = "Dampfausg." : PZFeld(27, 5) = "52"
                ' Code "43" is Doppio in this table, while Variante3201 uses "43" for Milch. A
                ' code read without its variant picks the wrong drink.
                PZFeld(28, 0) = "43" : PZFeld(28, 1) = "DOPI" : PZFeld(28, 2) = "DOPI" : PZFeld(28, 3) = "Doppio" : PZFeld(28, 4) = "Doppio" : PZFeld(28, 5) = "22"
                PZFeld(29, 0) = "44" : PZFeld(29, 1) = "DOPIg" : PZFeld(29, 2) = "DOPIg" : PZFeld(29, 3) = "Doppio" : PZFeld(29, 4) = "Doppio" : PZFeld(29, 5) = "22"
                PZFeld(30, 0) = "45" : PZFeld(30, 1) = "LUN" : PZFeld(30, 2) = "LUN" : PZFeld(30, 3) = "Lungo" : PZFeld(30, 4) = "Lungo" : PZFeld(30, 5) = "29"
                PZFeld(31, 0) = "46" : PZFeld(31, 1) = "LUNg" : PZFeld(31, 2) = "LUNg" : PZFeld(31, 3) = "Lungo" : PZFeld(31, 4) = "Lungo" : PZFeld(31, 5) = "29"
                PZFeld(32, 0) = "47" : PZFeld(32, 1) = "RIS" : PZFeld(32, 2) = "RIS" : PZFeld(32, 3) = "Ristretto" : PZFeld(32, 4) = "Ristretto" : PZFeld(32, 5) = "40"
                PZFeld(33, 0) = "48" : PZFeld(33, 1) = "RISg" : PZFeld(33, 2) = "RISg" : PZFeld(33, 3) = "Ristretto" : PZFeld(33, 4) = "Ristretto" : PZFeld(33, 5) = "40"
            End Sub

        End Class

        ''' <summary>
        ''' Declares its own PZFeld field rather than inheriting one. Its table is smaller than
        ''' Variante2103's and ordered differently.
        ''' </summary>
        Public Class VarianteUNO

            ''' <summary>
            ''' Declared without bounds, so the field stays Nothing until the constructor's ReDim
            ''' creates the array.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills a 19-row table. Every cell of every row is assigned.
            ''' </summary>
            Public Sub New()
                ' Bounds 18 and 5 give rows 0 to 18 with six columns each.
                ReDim PZFeld(18, 5)
                ' Rows 0 to 3 match Variante2103 exactly, with codes "15" to "18".
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "ESP" : PZFeld(2, 2) = "ESP" : PZFeld(2, 3) = "Espresso" : PZFeld(2, 4) = "Espresso" : PZFeld(2, 5) = "37"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "ESPg" : PZFeld(3, 2) = "ESPl" : PZFeld(3, 3) = "Espresso" : PZFeld(3, 4) = "Espresso" : PZFeld(3, 5) = "37"
                ' From row 4 on, the order departs from Variante2103. Code "19" is Cafe au l. here
                ' but Cappuccino there.
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAL" : PZFeld(4, 2) = "CAL" : PZFeld(4, 3) = "Cafe au l." : PZFeld(4, 4) = "Cafe au l." : PZFeld(4, 5) = "21"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CALg" : PZFeld(5, 2) = "CALl" : PZFeld(5, 3) = "Cafe au l." : PZFeld(5, 4) = "Cafe au l." : PZFeld(5, 5) = "21"
                PZFeld(6, 0) = "21" : PZFeld(6, 1) = "MAC" : PZFeld(6, 2) = "MAC" : PZFeld(6, 3) = "Macchiato" : PZFeld(6, 4) = "Macchiato" : PZFeld(6, 5) = "25"
                PZFeld(7, 0) = "22" : PZFeld(7, 1) = "MACg" : PZFeld(7, 2) = "MACl" : PZFeld(7, 3) = "Macchiato" : PZFeld(7, 4) = "Macchiato" : PZFeld(7, 5) = "25"
                ' Cappuccino appears only as CAP1 and its suffixed partner. This table has no CAP2
                ' rows.
                PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP1" : PZFeld(8, 2) = "CAP1" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP1g" : PZFeld(9, 2) = "CP1l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CHOC" : PZFeld(10, 2) = "CHOC" : PZFeld(10, 3) = "Schokolade" : PZFeld(10, 4) = "Schokolade" : PZFeld(10, 5) = "15"
                PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CHOg" : PZFeld(11, 2) = "CHOl" : PZFeld(11, 3) = "Schokolade" : PZFeld(11, 4) = "Schokolade" : PZFeld(11, 5) = "15"
                PZFeld(12, 0) = "27" : PZFeld(12, 1) = "COM" : PZFeld(12, 2) = "COM" : PZFeld(12, 3) = "ChocoMilk" : PZFeld(12, 4) = "ChocoMilk" : PZFeld(12, 5) = "38"
                PZFeld(13, 0) = "28" : PZFeld(13, 1) = "COMg" : PZFeld(13, 2) = "COMl" : PZFeld(13, 3) = "ChocoMilk" : PZFeld(13, 4) = "ChocoMilk" : PZFeld(13, 5) = "38"
                PZFeld(14, 0) = "29" : PZFeld(14, 1) = "ESCO" : PZFeld(14, 2) = "EXCO" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
                PZFeld(15, 0) = "30" : PZFeld(15, 1) = "ESCg" : PZFeld(15, 2) = "EXCl" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
                ' Rows 0 to 17 keep the rule that the code equals the row index plus 15. Row 17,
                ' for example, holds "32".
                PZFeld(16, 0) = "31" : PZFeld(16, 1) = "AMI" : PZFeld(16, 2) = "AMI" : PZFeld(16, 3) = "Americano" : PZFeld(16, 4) = "Americano" : PZFeld(16, 5) = "47"
                PZFeld(17, 0) = "32" : PZFeld(17, 1) = "AMIg" : PZFeld(17, 2) = "AMIl" : PZFeld(17, 3) = "Americano" : PZFeld(17, 4) = "Americano" : PZFeld(17, 5) = "47"
                ' The last row breaks that rule: row 18 holds "47" rather than "33". Code lookups
                ' here must search column 0 instead of computing an index. "47" is Hot water in
                ' this table, Ristretto in Variante2103 and ChocoMilk in Variante3201.
                PZFeld(18, 0) = "47" : PZFeld(18, 1) = "HW" : PZFeld(18, 2) = "HW" : PZFeld(18, 3) = "H.-Wasser" : PZFeld(18, 4) = "H.-Wasser" : PZFeld(18, 5) = "17"
            End Sub

        End Class

        ''' <summary>
        ''' Carries the same 19 rows in the same order as VarianteUNO, value for value. Each class
        ''' fills its own array, so an edit to one table does not reach the other.
        ''' </summary>
        Public Class VarianteIN

            ''' <summary>
            ''' Nothing until the constructor runs, as in VarianteUNO.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills a 19-row table that is identical to VarianteUNO's.
            ''' </summary>
            Public Sub New()
                ' Bounds 18 and 5 give 19 rows of six columns.
                ReDim PZFeld(18, 5)
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "ESP" : PZFeld(2, 2) = "ESP" : PZFeld(2, 3) = "Espresso" : PZFeld(2, 4) = "Espresso" : PZFeld(2, 5) = "37"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "ESPg" : PZFeld(3, 2) = "ESPl" : PZFeld(3, 3) = "Espresso" : PZFeld(3, 4) = "Espresso" : PZFeld(3, 5) = "37"
                ' As in VarianteUNO, code "19" is Cafe au l. rather than Cappuccino.
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAL" : PZFeld(4, 2) = "CAL" : PZFeld(4, 3) = "Cafe au l." : PZFeld(4, 4) = "Cafe au l." : PZFeld(4, 5) = "21"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CALg" : PZFeld(5, 2) = "CALl" : PZFeld(5, 3) = "Cafe au l." : PZFeld(5, 4) = "Cafe au l." : PZFeld(5, 5) = "21"
                PZFeld(6, 0) = "21" : PZFeld(6, 1) = "MAC" : PZFeld(6, 2) = "MAC" : PZFeld(6, 3) = "Macchiato" : PZFeld(6, 4) = "Macchiato" : PZFeld(6, 5) = "25"
                PZFeld(7, 0) = "22" : PZFeld(7, 1) = "MACg" : PZFeld(7, 2) = "MACl" : PZFeld(7, 3) = "Macchiato" : PZFeld(7, 4) = "Macchiato" : PZFeld(7, 5) = "25"
                PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP1" : PZFeld(8, 2) = "CAP1" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP1g" : PZFeld(9, 2) = "CP1l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CHOC" : PZFeld(10, 2) = "CHOC" : PZFeld(10, 3) = "Schokolade" : PZFeld(10, 4) = "Schokolade" : PZFeld(10, 5) = "15"
                PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CHOg" : PZFeld(11, 2) = "CHOl" : PZFeld(11, 3) = "Schokolade" : PZFeld(11, 4) = "Schokolade" : PZFeld(11, 5) = "15"
                PZFeld(12, 0) = "27" : PZFeld(12, 1) = "COM" : PZFeld(12, 2) = "COM" : PZFeld(12, 3) = "ChocoMilk" : PZFeld(12, 4) = "ChocoMilk" : PZFeld(12, 5) = "38"
                PZFeld(13, 0) = "28" : PZFeld(13, 1) = "COMg" : PZFeld(13, 2) = "COMl" : PZFeld(13, 3) = "ChocoMilk" : PZFeld(13, 4) = "ChocoMilk" : PZFeld(13, 5) = "38"
                ' ESCO/EXCO are the only abbreviations in this table whose two unsuffixed forms
                ' differ, apart from CAF1/COF1.
                PZFeld(14, 0) = "29" : PZFeld(14, 1) = "ESCO" : PZFeld(14, 2) = "EXCO" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
                PZFeld(15, 0) = "30" : PZFeld(15, 1) = "ESCg" : PZFeld(15, 2) = "EXCl" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
                PZFeld(16, 0) = "31" : PZFeld(16, 1) = "AMI" : PZFeld(16, 2) = "AMI" : PZFeld(16, 3) = "Americano" : PZFeld(16, 4) = "Americano" : PZFeld(16, 5) = "47"
                PZFeld(17, 0) = "32" : PZFeld(17, 1) = "AMIg" : PZFeld(17, 2) = "AMIl" : PZFeld(17, 3) = "Americano" : PZFeld(17, 4) = "Americano" : PZFeld(17, 5) = "47"
                ' Code "47" is again used for the final Hot water row, matching VarianteUNO.
                PZFeld(18, 0) = "47" : PZFeld(18, 1) = "HW" : PZFeld(18, 2) = "HW" : PZFeld(18, 3) = "H.-Wasser" : PZFeld(18, 4) = "H.-Wasser" : PZFeld(18, 5) = "17"
            End Sub

        End Class

    End Class

    Partial Public Class SiamonieSmart

        ''' <summary>
        ''' A Const is compiled into the code of every caller that uses it. If its value changes,
        ''' assemblies that reference it must be rebuilt to see the new value.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 30

        ''' <summary>
        ''' New String(16, 5) {} allocates 17 rows of 6 cells, all Nothing. The field initializer
        ''' runs inside the shared constructor before its body, so the assignments below always find
        ''' the array in place.
        ''' </summary>
        Public Shared FixedSelectionCodes(,) As String = New String(16, 5) {}

        ''' <summary>
        ''' The runtime runs this once, before the first access to a shared member of SiamonieSmart
        ''' or its first instantiation. FixedSelectionCodes is therefore already filled when any
        ''' caller reads it.
        ''' </summary>
        Shared Sub New()
            ' Column 3 is German text and column 4 its English counterpart. The abbreviations
            ' follow suit: ZU goes with Zucker in column 1, and SU goes with Sugar in column 2.
            FixedSelectionCodes(0, 0) = "1" : FixedSelectionCodes(0, 1) = "ZU" : FixedSelectionCodes(0, 2) = "SU" : FixedSelectionCodes(0, 3) = "Zucker" : FixedSelectionCodes(0, 4) = "Sugar" : FixedSelectionCodes(0, 5) = "2"
            FixedSelectionCodes(1, 0) = "2" : FixedSelectionCodes(1, 1) = "WE" : FixedSelectionCodes(1, 2) = "WH" : FixedSelectionCodes(1, 3) = "Weisser" : FixedSelectionCodes(1, 4) = "Whitener" : FixedSelectionCodes(1, 5) = "3"
            FixedSelectionCodes(2, 0) = "3" : FixedSelectionCodes(2, 1) = ">>" : FixedSelectionCodes(2, 2) = ">>" : FixedSelectionCodes(2, 3) = "Stärker" : FixedSelectionCodes(2, 4) = "Stronger" : FixedSelectionCodes(2, 5) = "4"
            ' Column 0 codes are not contiguous (1, 2, 3, 5, 6, 7, 10, ...), so a row cannot be
            ' computed from its code. Code "5", for example, is at row 3, and lookups must scan
            ' column 0.
            FixedSelectionCodes(3, 0) = "5" : FixedSelectionCodes(3, 1) = "Kanne" : FixedSelectionCodes(3, 2) = "POT" : FixedSelectionCodes(3, 3) = "Kannenwahl" : FixedSelectionCodes(3, 4) = "Pot" : FixedSelectionCodes(3, 5) = "6"
            FixedSelectionCodes(4, 0) = "6" : FixedSelectionCodes(4, 1) = "<<" : FixedSelectionCodes(4, 2) = "<<" : FixedSelectionCodes(4, 3) = "Schwächer" : FixedSelectionCodes(4, 4) = "Weaker" : FixedSelectionCodes(4, 5) = "7"
            ' ST/Start with column 5 value "8" appears again at row 13 under code "89". A top-down
            ' search by abbreviation or label returns this row and never row 13.
            FixedSelectionCodes(5, 0) = "7" : FixedSelectionCodes(5, 1) = "ST" : FixedSelectionCodes(5, 2) = "ST" : FixedSelectionCodes(5, 3) = "Start" : FixedSelectionCodes(5, 4) = "Start" : FixedSelectionCodes(5, 5) = "8"
            ' The stepping rows append >> to the plain abbreviations, turning ZU into ZU>>. Their
            ' column 5 values, 11 and 12, differ from those of ZU and WE.
            FixedSelectionCodes(6, 0) = "10" : FixedSelectionCodes(6, 1) = "ZU>>" : FixedSelectionCodes(6, 2) = "SU>>" : FixedSelectionCodes(6, 3) = "Zucker steppen" : FixedSelectionCodes(6, 4) = "Step sugar" : FixedSelectionCodes(6, 5) = "11"
            FixedSelectionCodes(7, 0) = "11" : FixedSelectionCodes(7, 1) = "WE>>" : FixedSelectionCodes(7, 2) = "WH>>" : FixedSelectionCodes(7, 3) = "Weisser steppen" : FixedSelectionCodes(7, 4) = "Step whitener" : FixedSelectionCodes(7, 5) = "12"
            ' Column 5 jumps to "36" here after running 2, 3, 4, 6, 7, 8, 11, 12 in the rows
            ' above. It is not derived from the row index or from column 0.
            FixedSelectionCodes(8, 0) = "12" : FixedSelectionCodes(8, 1) = "UM1" : FixedSelectionCodes(8, 2) = "UM1" : FixedSelectionCodes(8, 3) = "Umschalt 1" : FixedSelectionCodes(8, 4) = "Chr over 1" : FixedSelectionCodes(8, 5) = "36"
            FixedSelectionCodes(9, 0) = "14" : FixedSelectionCodes(9, 1) = "Prem" : FixedSelectionCodes(9, 2) = "Prem" : FixedSelectionCodes(9, 3) = "Premium" : FixedSelectionCodes(9, 4) = "Premium" : FixedSelectionCodes(9, 5) = "45"
            ' Rows 10 to 12 and 14 to 16 all carry "99" in column 5, so that column does not
            ' identify a row. Rows 10 and 11 also share both labels and differ only in code and
            ' abbreviation.
            FixedSelectionCodes(10, 0) = "81" : FixedSelectionCodes(10, 1) = "FM1" : FixedSelectionCodes(10, 2) = "FM1" : FixedSelectionCodes(10, 3) = "Frischmilch" : FixedSelectionCodes(10, 4) = "Fresh milk" : FixedSelectionCodes(10, 5) = "99"
            FixedSelectionCodes(11, 0) = "85" : FixedSelectionCodes(11, 1) = "FMFM" : FixedSelectionCodes(11, 2) = "FMFM" : FixedSelectionCodes(11, 3) = "Frischmilch" : FixedSelectionCodes(11, 4) = "Fresh milk" : FixedSelectionCodes(11, 5) = "99"
            FixedSelectionCodes(12, 0) = "87" : FixedSelectionCodes(12, 1) = "DOP" : FixedSelectionCodes(12, 2) = "DOP" : FixedSelectionCodes(12, 3) = "Doppelte Abgabe" : FixedSelectionCodes(12, 4) = "Double dispense" : FixedSelectionCodes(12, 5) = "99"
            ' Only the column 0 code separates this row from row 5. A caller that needs the "89"
            ' entry must search by code, not by abbreviation.
            FixedSelectionCodes(13, 0) = "89" : FixedSelectionCodes(13, 1) = "ST" : FixedSelectionCodes(13, 2) = "ST" : FixedSelectionCodes(13, 3) = "Start" : FixedSelectionCodes(13, 4) = "Start" : FixedSelectionCodes(13, 5) = "8"
            ' The last three rows use a trailing + in their abbreviations. Their German labels end
            ' in hinzufügen and their English labels begin with Add.
            FixedSelectionCodes(14, 0) = "92" : FixedSelectionCodes(14, 1) = "TOP+" : FixedSelectionCodes(14, 2) = "TOP+" : FixedSelectionCodes(14, 3) = "Topping hinzufügen" : FixedSelectionCodes(14, 4) = "Add Topping" : FixedSelectionCodes(14, 5) = "99"
            FixedSelectionCodes(15, 0) = "93" : FixedSelectionCodes(15, 1) = "FM+" : FixedSelectionCodes(15, 2) = "FM+" : FixedSelectionCodes(15, 3) = "Frischmilch hinzufügen" : FixedSelectionCodes(15, 4) = "Add Fresh milk" : FixedSelectionCodes(15, 5) = "99"
            FixedSelectionCodes(16, 0) = "94" : FixedSelectionCodes(16, 1) = "KAK+" : FixedSelectionCodes(16, 2) = "KAK+" : FixedSelectionCodes(16, 3) = "Kakao hinzufügen" : FixedSelectionCodes(16, 4) = "Add Cacao" : FixedSelectionCodes(16, 5) = "99"
        End Sub

        ''' <summary>
        ''' Has the same size as Variante2103 (34 rows, with codes "15" to "48" equal to the row
        ''' index plus 15) but a different set and order of drinks. It adds CAP3 and HWg rows and
        ''' drops the MIL, MILg and DPF rows.
        ''' </summary>
        Public Class Variante3201

            ''' <summary>
            ''' Nothing until the constructor's ReDim runs.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills all 34 rows. No cell is left as Nothing.
            ''' </summary>
            Public Sub New()
                ' Bounds 33 and 5 give rows 0 to 33 with six columns each.
                ReDim PZFeld(33, 5)
                PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
                PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
                ' Code "17" is Americano here but Espresso in Variante2103. Americano keeps its
                ' column 5 value "47" in both tables, which shows that column 5 follows the drink,
                ' not the position.
                PZFeld(2, 0) = "17" : PZFeld(2, 1) = "AMI" : PZFeld(2, 2) = "AMI" : PZFeld(2, 3) = "Americano" : PZFeld(2, 4) = "Americano" : PZFeld(2, 5) = "47"
                PZFeld(3, 0) = "18" : PZFeld(3, 1) = "AMIg" : PZFeld(3, 2) = "AMIl" : PZFeld(3, 3) = "Americano" : PZFeld(3, 4) = "Americano" : PZFeld(3, 5) = "47"
                PZFeld(4, 0) = "19" : PZFeld(4, 1) = "ESP" : PZFeld(4, 2) = "ESP" : PZFeld(4, 3) = "Espresso" : PZFeld(4, 4) = "Espresso" : PZFeld(4, 5) = "37"
                PZFeld(5, 0) = "20" : PZFeld(5, 1) = "ESPg" : PZFeld(5, 2) = "ESPl" : PZFeld(5, 3) = "Espresso" : PZFeld(5, 4) = "Espresso" : PZFeld(5, 5) = "37"
                PZFeld(6, 0) = "21" : PZFeld(6, 1) = "CAP1" : PZFeld(6, 2) = "CAP1" : PZFeld(6, 3) = "Cappuccino" : PZFeld(6, 4) = "Cappuccino" : PZFeld(6, 5) = "20"
                PZFeld(7, 0) = "22" : PZFeld(7, 1) = "CP1g" : PZFeld(7, 2) = "CP1l" : PZFeld(7, 3) = "Cappuccino" : PZFeld(7, 4) = "Cappuccino" : PZFeld(7, 5) = "20"
                PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP2" : PZFeld(8, 2) = "CAP2" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
                PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP2g" : PZFeld(9, 2) = "CP2l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
                ' A third Cappuccino pair (CAP3/CP3g) appears only in this variant. All three
                ' Cappuccino pairs share the value "20".
                PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAP3" : PZFeld(10, 2) = "CAP3" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
                PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CP3g" : PZFeld(11, 2) = "CP3l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
                PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAL" : PZFeld(12, 2) = "CAL" : PZFeld(12, 3) = "Cafe au l." : PZFeld(12, 4) = "Cafe au l." : PZFeld(12, 5) = "21"
                PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CALg" : PZFeld(13, 2) = "CALl" : PZFeld(13, 3) = "Cafe au l." : PZFeld(13, 4) = "Cafe au l." : PZFeld(13, 5) = "21"
                PZFeld(14, 0) = "29" : PZFeld(14, 1) = "MAC" : PZFeld(14, 2) = "MAC" : PZFeld(14, 3) = "Macchiato" : PZFeld(14, 4) = "Macchiato" : PZFeld(14, 5) = "25"
                PZFeld(15, 0) = "30" : PZFeld(15, 1) = "MACg" : PZFeld(15, 2) = "MACl" : PZFeld(15, 3) = "Macchiato" : PZFeld(15, 4) = "Macchiato" : PZFeld(15, 5) = "25"
                PZFeld(16, 0) = "31" : PZFeld(16, 1) = "ESMA" : PZFeld(16, 2) = "ESMA" : PZFeld(16, 3) = "Esp.Macch." : PZFeld(16, 4) = "Esp.Macch." : PZFeld(16, 5) = "19"
                PZFeld(17, 0) = "32" : PZFeld(17, 1) = "ESMg" : PZFeld(17, 2) = "ESMl" : PZFeld(17, 3) = "Esp.Macch." : PZFeld(17, 4) = "Esp.Macch." : PZFeld(17, 5) = "19"
                PZFeld(18, 0) = "33" : PZFeld(18, 1) = "ESCO" : PZFeld(18, 2) = "EXCO" : PZFeld(18, 3) = "Esp.Choc" : PZFeld(18, 4) = "Esp.Choc" : PZFeld(18, 5) = "39"
                PZFeld(19, 0) = "34" : PZFeld(19, 1) = "ESCg" : PZFeld(19, 2) = "EXCl" : PZFeld(19, 3) = "Esp.Choc" : PZFeld(19, 4) = "Esp.Choc" : PZFeld(19, 5) = "39"
                ' Ristretto moves from codes "47"/"48" in Variante2103 to "35"/"36" here.
                PZFeld(20, 0) = "35" : PZFeld(20, 1) = "RIS" : PZFeld(20, 2) = "RIS" : PZFeld(20, 3) = "Ristretto" : PZFeld(20, 4) = "Ristretto" : PZFeld(20, 5) = "40"
                PZFeld(21, 0) = "36" : PZFeld(21, 1) = "RISg" : PZFeld(21, 2) = "RISg" : PZFeld(21, 3) = "Ristretto" : PZFeld(21, 4) = "Ristretto" : PZFeld(21, 5) = "40"
                PZFeld(22, 0) = "37" : PZFeld(22, 1) = "DOPI" : PZFeld(22, 2) = "DOPI" : PZFeld(22, 3) = "Doppio" : PZFeld(22, 4) = "Doppio" : PZFeld(22, 5) = "22"
                PZFeld(23, 0) = "38" : PZFeld(23, 1) = "DOPIg" : PZFeld(23, 2) = "DOPIg" : PZFeld(23, 3) = "Doppio" : PZFeld(23, 4) = "Doppio" : PZFeld(23, 5) = "22"
                PZFeld(24, 0) = "39" : PZFeld(24, 1) = "LUN" : PZFeld(24, 2) = "LUN" : PZFeld(24, 3) = "Lungo" : PZFeld(24, 4) = "Lungo" : PZFeld(24, 5) = "29"
                PZFeld(25, 0) = "40" : PZFeld(25, 1) = "LUNg" : PZFeld(25, 2) = "LUNg" : PZFeld(25, 3) = "Lungo" : PZFeld(25, 4) = "Lungo" : PZFeld(25, 5) = "29"
                ' Unlike in Variante2103, Hot water has a suffixed partner row here (HWg/HWl).
                ' Both rows carry "17" in column 5.
                PZFeld(26, 0) = "41" : PZFeld(26, 1) = "HW" : PZFeld(26, 2) = "HW" : PZFeld(26, 3) = "H.-Wasser" : PZFeld(26, 4) = "H.-Wasser" : PZFeld(26, 5) = "17"
                PZFeld(27, 0) = "42" : PZFeld(27, 1) = "HWg" : PZFeld(27, 2) = "HWl" : PZFeld(27, 3) = "H.-Wasser" : PZFeld(27, 4) = "H.-Wasser" : PZFeld(27, 5) = "17"
                ' Only the MLT form of Milch is present, with value "30". A lookup for MIL finds
                ' nothing in this table.
                PZFeld(28, 0) = "43" : PZFeld(28, 1) = "MLT" : PZFeld(28, 2) = "MLT" : PZFeld(28, 3) = "Milch" : PZFeld(28, 4) = "Milch" : PZFeld(28, 5) = "30"
                PZFeld(29, 0) = "44" : PZFeld(29, 1) = "MLTg" : PZFeld(29, 2) = "MLTl" : PZFeld(29, 3) = "Milch" : PZFeld(29, 4) = "Milch" : PZFeld(29, 5) = "30"
                PZFeld(30, 0) = "45" : PZFeld(30, 1) = "CHOC" : PZFeld(30, 2) = "CHOC" : PZFeld(30, 3) = "Schokolade" : PZFeld(30, 4) = "Schokolade" : PZFeld(30, 5) = "15"
                PZFeld(31, 0) = "46" : PZFeld(31, 1) = "CHOg" : PZFeld(31, 2) = "CHOl" : PZFeld(31, 3) = "Schokolade" : PZFeld(31, 4) = "Schokolade" : PZFeld(31, 5) = "15"
                PZFeld(32, 0) = "47" : PZFeld(32, 1) = "COM" : PZFeld(32, 2) = "COM" : PZFeld(32, 3) = "ChocoMilk" : PZFeld(32, 4) = "ChocoMilk" : PZFeld(32, 5) = "38"
                ' The final row holds code "48" at row 33, which keeps the index-plus-15 rule true
                ' through the last entry.
                PZFeld(33, 0) = "48" : PZFeld(33, 1) = "COMg" : PZFeld(33, 2) = "COMl" : PZFeld(33, 3) = "ChocoMilk" : PZFeld(33, 4) = "ChocoMilk" : PZFeld(33, 5) = "38"
            End Sub

        End Class

        Partial Public Class Variante3202

            Public PZFeld_Kalt(,) As String

        End Class

    End Class

End Class
