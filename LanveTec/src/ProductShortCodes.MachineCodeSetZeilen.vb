' Holds fixed lookup tables of product short codes for several machine variants, stored as
' two-dimensional string arrays. Each row has six columns: a number, two short codes, two names
' and a trailing number. Each variant class pairs a main table, PZFeld, with a two-row table,
' PZFeld_Kalt, and the variants differ in which rows they carry and how their first column is
' numbered. Nothing here picks a table; reading code chooses a variant class and indexes its
' arrays, so row order and column positions are the contract.
Partial Public Class HGPZKurzbezeichner
    Partial Public Class MachineCodeSet
        Partial Public Class Variante8601
            ''' <summary>
            ''' 33 rows, so GetLength(0) is 33, and column indices run from 0 to 5. Most rows come
            ''' in pairs with the same names and trailing number, where the second code of the pair
            ''' ends in g in column 1 and in l in column 2; for example PZFeld(2,1) is "ESP" and
            ''' PZFeld(3,1) is "ESPg". "BE" at "47" has no partner, and the partner of "HW" at "46"
            ''' sits at "49". The first column rises by one from "15" at index 0 to "42" at index
            ''' 27, then jumps to "46", so row index and that number have no fixed offset. In every
            ''' row the two names are equal.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, {"35", "TEE2", "TEA2", "Tee", "Tee", "31"}, {"36", "TE2g", "TE2l", "Tee", "Tee", "31"}, {"37", "BOU", "SOUP", "Suppe", "Suppe", "16"}, {"38", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, {"39", "BOU2", "SOU2", "Suppe", "Suppe", "16"}, {"40", "BO2g", "SO2l", "Suppe", "Suppe", "16"}, {"41", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, {"42", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, {"50", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, {"51", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}}
            ''' <summary>
            ''' The numbers "43" and "44" fill a gap left in PZFeld, so in this variant no
            ''' first-column value appears in both tables.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
        Public Class Variante8404
            ''' <summary>
            ''' 38 rows. Numbering runs without a gap from "15" to "47", so it includes "43" and
            ''' "44", which PZFeld_Kalt below also uses. A lookup by the first column must therefore
            ''' know which of the two tables it searches. The row numbered "45" (CSP2) has no g/l
            ''' partner.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, {"35", "BOU", "SOUP", "Suppe", "Suppe", "16"}, {"36", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, {"37", "BOU2", "SOU2", "Suppe", "Suppe", "16"}, {"38", "BO2g", "SO2l", "Suppe", "Suppe", "16"}, {"39", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, {"40", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, {"41", "CAL2", "CAL2", "Cafe au l.", "Cafe au l.", "21"}, {"42", "CL2g", "CL2l", "Cafe au l.", "Cafe au l.", "21"}, {"43", "ESC2", "EXC2", "Esp.Choc", "Esp.Choc", "39"}, {"44", "ES2g", "EX2l", "Esp.Choc", "Esp.Choc", "39"}, {"45", "CSP2", "CSP2", "Cap.Spez.", "Cap.Spez.", "30"}, {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, {"50", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, {"51", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, {"52", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, {"53", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}}
            ''' <summary>
            ''' Same content as the PZFeld_Kalt table of every other variant in this class.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
        Public Class Variante7502
            ''' <summary>
            ''' 27 rows. The Macchiato and Esp.Macch. rows move up to "35" through "38" and the soup
            ''' rows are left out, while "46", "47" and "49" keep the same numbers as in the larger
            ''' variants.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, {"35", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, {"36", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, {"37", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, {"38", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}}
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
        Public Class Variante6306
            ''' <summary>
            ''' 20 rows numbered "15" to "34" with no gaps, so here index i holds number i + 15. For
            ''' example, index 4 is "19" (MAC2), where the other variants put ESCO. This variant has
            ''' no HW or BE rows.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, {"19", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, {"20", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, {"33", "BOU", "SOUP", "Suppe", "Suppe", "16"}, {"34", "BOUg", "SOUl", "Suppe", "Suppe", "16"}}
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
    End Class
    Partial Public Class BeverageCodes32

#Region " Wahlinfos für FIX-Standard-PZen bei RS232-Version"

        ''' <summary>
        ''' Being Const, the value 18 is compiled into every caller that reads it, so changing it
        ''' takes a rebuild of those callers, not just this assembly. As a Byte it must stay within
        ''' 0 to 255.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

#End Region

    End Class

End Class
