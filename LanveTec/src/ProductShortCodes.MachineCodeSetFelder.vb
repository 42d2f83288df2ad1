Partial Public Class HGPZKurzbezeichner

    Partial Public Class MachineCodeSet
        Partial Public Class Variante8501
            ''' <summary>
            ''' Each row holds six strings: slot number, two short codes, two display names and a
            ''' group number. Slot and group are strings, so parse them before comparing as numbers.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                              {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                              {"17", "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
                              {"18", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
                              {"19", "CAF3", "COF3", "Kaffee", "Kaffee", "43"}, _
                              {"20", "CA3g", "CO3l", "Kaffee", "Kaffee", "43"}, _
                              {"21", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                              {"22", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                              {"23", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"24", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"25", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"26", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"27", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                              {"28", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                              {"29", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                              {"30", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                              {"31", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
                              {"32", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
                              {"33", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                              {"34", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                              {"35", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"36", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"37", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"38", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"39", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                              {"40", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                              {"41", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                              {"42", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                              {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                              {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"50", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                              {"51", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                              {"52", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                              {"53", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}}
            ''' <summary>
            ''' Slots 43 and 44 appear in no hot table of any variant. A slot lookup therefore
            ''' matches at most one of the two tables.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                  {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class

        ''' <summary>
        ''' Variante8502 drops both Espresso rows (group 37), so every drink from ESCO to ChocoMilk
        ''' sits two slots lower than in Variante8501. ESCO moves from slot 23 to slot 21, and COM
        ''' moves from slot 35 to slot 33. As a result, slots 35 and 36 have no row here. From slot
        ''' 37 onward the rows are the same as in Variante8501. Code that maps a slot to a drink
        ''' across both variants must look in each variant's own table and must allow the lookup to
        ''' find no row.
        ''' </summary>
        Public Class Variante8502

            ''' <summary>
            ''' The codes match Variante8501, but some slots hold other drinks: 21 is ESCO here and
            ''' ESP there, so read the drink from the active variant's table. The group goes with
            ''' the drink (ESCO 39, CAL 21).
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                              {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                              {"17", "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
                              {"18", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
                              {"19", "CAF3", "COF3", "Kaffee", "Kaffee", "43"}, _
                              {"20", "CA3g", "CO3l", "Kaffee", "Kaffee", "43"}, _
                               {"21", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"22", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"23", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"24", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"25", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                              {"26", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                              {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                              {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                              {"29", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
                              {"30", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
                              {"31", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                              {"32", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                              {"33", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"34", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"37", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"38", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"39", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                              {"40", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                              {"41", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                              {"42", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                              {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                              {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"50", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                              {"51", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                              {"52", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                              {"53", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}}
            ''' <summary>
            ''' These two rows are identical to the cold rows of Variante8501. Slots 43 and 44 fall
            ''' in the gap between 42 and 46 in this class's hot table, so a search of both tables
            ''' of this class by column 0 finds each slot at most once. Each class holds its own
            ''' array, so editing these rows changes only this variant.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                  {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
        ''' <summary>
        ''' Variante6401 has the shortest hot table of the three variants here, with 23 rows. Slots
        ''' 15 to 34 run without gaps, and after them come only 46, 47 and 49. It has only one
        ''' Kaffee pair (slots 15 and 16) and no Espresso, Suppe, CAP1 or CAP3 rows. A search for
        ''' codes such as ESP, BOU or CAF2 therefore finds no row in this variant. Slots 35 to 42,
        ''' 45 and 48 have no row in either table of this class, while 43 and 44 are found only in
        ''' PZFeld_Kalt.
        ''' </summary>
        Public Class Variante6401

            ''' <summary>
            ''' Slot numbers map to different codes per variant. CAP2 is slot 17 here but slot 27 in
            ''' Variante8501.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                              {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                              {"17", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                              {"18", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                               {"19", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"20", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"23", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                              {"24", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                              {"25", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"26", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"27", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                              {"28", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                              {"29", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"30", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"31", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                              {"32", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                              {"33", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                              {"34", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                              {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"47", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                              {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}}
            ''' <summary>
            ''' The cold rows are identical in all three filled variants.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                  {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

        End Class
        Partial Public Class Variante8601

        End Class


    End Class
End Class
