' Holds per-variant beverage lookup tables as public two-dimensional string arrays, with no
' methods. Each variant class of BeverageCodes32 has a main table PZFeld and a second table
' PZFeld_Kalt, and every row has six columns: a slot number kept as text, two short codes, two
' display names that match in every row, and a final numeric code shared by all rows with the same
' name. The arrays are instance fields, so their initializers run for each new variant instance
' and each instance gets its own arrays. Variants differ mainly in which drink sits at which slot.
Partial Public Class HGPZKurzbezeichner

#Region "BeverageCodes32"
    Partial Public Class BeverageCodes32


        Partial Public Class Variante8601
            ''' <summary>
            ''' Row index i holds slot 15 + i only through index 27 (slot 42). Slots 43, 44, 45 and
            ''' 48 are absent, so index 28 holds "46" and the last index, 36, holds "55", giving
            ''' GetUpperBound(0) = 36 and GetUpperBound(1) = 5. Find rows by the text in column 0,
            ''' not by index arithmetic. Most drinks come in pairs: a base row and one whose column
            ''' 1 code ends in "g" and column 2 code ends in "l", e.g. CAF1 at 15 and CA1g/CO1l at
            ''' 16. HW at 46 pairs with HWg at 49, and BE at 47 has no partner.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                                           {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                                           {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                                           {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                                           {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                                           {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                                           {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                                           {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                                           {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                                           {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                                           {"35", "TEE2", "TEA2", "Tee", "Tee", "31"}, _
                                           {"36", "TE2g", "TE2l", "Tee", "Tee", "31"}, _
                                           {"37", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                                           {"38", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                                           {"39", "BOU2", "SOU2", "Suppe", "Suppe", "16"}, _
                                           {"40", "BO2g", "SO2l", "Suppe", "Suppe", "16"}, _
                                           {"41", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                                           {"42", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                                           {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                                           {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"50", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"51", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"52", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                           {"53", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                           {"54", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                           {"55", "MOCg", "MOCl", "Melange", "Melange", "24"}}
            ''' <summary>
            ''' Two rows, so the dimensions are (1, 5). Its slots 43 and 44 fill the gap left in
            ''' PZFeld above, so in this class no slot number appears in both tables.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                              {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
        End Class

        ''' <summary>
        ''' Compared with Variante8601, this table adds CAP3, CAL2, ESC2 and CSP2 rows and drops
        ''' TEE2/TE2g. That shifts Suppe to slots 35–38, Macchiato to 50–51, Esp.Macch. to 52–53 and
        ''' the Melange rows to 54–57. Slot equals row index + 15 through slot 47 at index 32. Slot
        ''' 48 is skipped, so index 33 holds "49". CSP2 at 45 has no "g" partner row.
        ''' </summary>
        Public Class Variante8404
            ''' <summary>
            ''' This table has 42 rows. CAP1/CP1g use slots 23 and 24, and CAP3/CP3g use slots 39
            ''' and 40.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                                           {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                                           {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                                           {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                                           {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                                           {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                                           {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                                           {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                                           {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                                           {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                                           {"35", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                                           {"36", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                                           {"37", "BOU2", "SOU2", "Suppe", "Suppe", "16"}, _
                                           {"38", "BO2g", "SO2l", "Suppe", "Suppe", "16"}, _
                                           {"39", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
                                           {"40", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"41", "CAL2", "CAL2", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"42", "CL2g", "CL2l", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"43", "ESC2", "EXC2", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"44", "ES2g", "EX2l", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"45", "CSP2", "CSP2", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                                           {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"50", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                                           {"51", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                                           {"52", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"53", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"54", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                           {"55", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                           {"56", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                           {"57", "MOCg", "MOCl", "Melange", "Melange", "24"}}
            ''' <summary>
            ''' Same two rows as in Variante8601, but here slots 43 and 44 also appear in PZFeld
            ''' with ESC2 and ES2g. A slot number therefore identifies a row only together with the
            ''' table it is read from.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                              {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
        End Class

        ''' <summary>
        ''' Smallest of the filled main tables: there are no Suppe rows, no second Tee and none of
        ''' the CAP3, CAL2, ESC2 or CSP2 extras. As a result, Macchiato moves up to slots 35–36 and
        ''' Esp.Macch. to 37–38.
        ''' </summary>
        Public Class Variante7502
            ''' <summary>
            ''' This table has 31 rows and is not sorted by slot. Indexes 0 to 23 hold slots 15 to
            ''' 38, indexes 24 to 26 hold 46, 47 and 49, and indexes 27 to 30 hold 39 to 42. The
            ''' MEL1 row for slot 39 is therefore at index 27, after slot 49, so any search must
            ''' compare column 0 on every row rather than assume ascending order.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                                           {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                                           {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                                           {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                                           {"19", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"20", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                                           {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                                           {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                                           {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                                           {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                                           {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                                           {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                                           {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                                           {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                           {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                                           {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                                           {"35", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                                           {"36", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                                           {"37", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"38", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                           {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                                           {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                           {"39", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                           {"40", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                           {"41", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                           {"42", "MOCg", "MOCl", "Melange", "Melange", "24"}}
            ''' <summary>
            ''' Six rows, so the dimensions are (5, 5). Besides the two water rows, it repeats the
            ''' MEL1, ML1g, MOC and MOCg rows of PZFeld under slots 46 to 49 instead of 39 to 42.
            ''' Its slots 46, 47 and 49 are the same numbers PZFeld uses for HW, BE and HWg. The
            ''' same column 1 code can thus yield different slots depending on the table searched,
            ''' e.g. MOC gives "41" from PZFeld and "48" from PZFeld_Kalt.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                              {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}, _
                                              {"46", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                              {"47", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                              {"48", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                              {"49", "MOCg", "MOCl", "Melange", "Melange", "24"}}
        End Class

        Partial Public Class Variante6306
            ''' <summary>
            ''' Declared without an initializer, so PZFeld holds Nothing until something assigns it.
            ''' Any read such as PZFeld(0, 1) or PZFeld.GetUpperBound(0) on a fresh instance throws
            ''' NullReferenceException.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Also Nothing on a new instance. Code that reads it the way it reads the other
            ''' variants' PZFeld_Kalt has to test for Nothing first.
            ''' </summary>
            Public PZFeld_Kalt(,) As String
        End Class

    End Class
#End Region 'BeverageCodes32


End Class
