' Holds per-variant lookup tables of drink entries as two-dimensional string arrays, nested inside
' MachineModels. Each variant class has a main table PZFeld and a two-row table PZFeld_Kalt. Every
' row has six columns: a number, two short codes, two display names that are identical in every
' row here, and a second number. Most products appear as a pair of rows, where the second row's
' code ends in "g" in column 1 and in "l" in column 2. The tables are public instance fields, so
' each instance of a variant class gets its own arrays, and any caller can overwrite their cells;
' rows are indexed from 0 in the first dimension and columns 0 to 5 in the second.
Partial Public Class HGPZKurzbezeichner

    Partial Class MachineModels

        Partial Class Variante6403
            ''' <summary>
            ''' The table has 41 rows, so GetLength(0) is 41 and UBound(PZFeld, 1) is 40. Unlike the
            ''' other filled variants, it also carries CAP3/CP3g, the BOU/SOUP pair and the KW and
            ''' CO2W rows. Column 0 is neither sorted nor all distinct here. Row order therefore
            ''' decides the result of any scan that takes the first row matching a column 0 value.
            ''' </summary>
            Public PZFeld(,) As String = { _
             {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
             {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
             {"17", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
             {"18", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
             {"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
             {"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
             {"21", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
             {"22", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
             {"23", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
             {"24", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
             {"25", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
             {"26", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
             {"27", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
             {"28", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
             {"31", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
             {"32", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
             {"33", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
             {"34", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
             {"35", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"36", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"37", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
             {"38", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
             {"39", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
             {"40", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
             {"41", "AMI", "AMI", "Americano", "Americano", "47"}, _
             {"42", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
             {"43", "MIL", "MIL", "Milch", "Milch", "48"}, _
             {"44", "MILg", "MILl", "Milch", "Milch", "48"}, _
             {"25", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
             {"26", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
             {"45", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"46", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"29", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
             {"30", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}, _
             {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
             {"48", "BE", "GOB", "BECHER", "BECHER", "18"}, _
             {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
             {"50", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
             {"51", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
             {"52", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"}, _
             {"53", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"} _
            }


            ''' <summary>
            ''' These are the same KW and CO2W entries that PZFeld also holds, but with 43 and 44 in
            ''' column 0 instead of 29 and 30. In this variant, 43 and 44 also label the MIL pair in
            ''' PZFeld, so the two tables cannot be combined by column 0 without clashes.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = { _
             {"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
             {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"} _
            }
        End Class

        ''' <summary>
        ''' Uses the same six-column layout with 35 rows. The main table leaves out CAP3, BOU/SOUP,
        ''' KW and CO2W, so the water entries exist only in PZFeld_Kalt.
        ''' </summary>
        Class Variante5302
            ''' <summary>
            ''' Column 0 mostly rises from 15, but ESPg is 18 and ESP is 17, the reverse of
            ''' Variante6403, and it jumps from 42 to 47. For example, row index 10 is ESCO with 25
            ''' in column 0, whereas ESCO carries 27 in Variante6403.
            ''' </summary>
            Public PZFeld(,) As String = { _
             {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
             {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
             {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
             {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
             {"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
             {"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
             {"21", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
             {"22", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
             {"23", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
             {"24", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
             {"25", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
             {"26", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
             {"27", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
             {"28", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
             {"29", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
             {"30", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
             {"31", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"32", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
             {"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
             {"35", "AMI", "AMI", "Americano", "Americano", "47"}, _
             {"36", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
             {"37", "MIL", "MIL", "Milch", "Milch", "48"}, _
             {"38", "MILg", "MILl", "Milch", "Milch", "48"}, _
             {"39", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
             {"40", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
             {"41", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"42", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
             {"48", "BE", "GOB", "BECHER", "BECHER", "18"}, _
             {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
             {"50", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
             {"51", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
             {"52", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"}, _
             {"53", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"} _
            }


            ''' <summary>
            ''' Column 0 uses 45 and 46, which this variant's PZFeld leaves unused, so these numbers
            ''' do not collide with any main-table row.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = { _
             {"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
             {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"} _
            }
        End Class

        ''' <summary>
        ''' Holds the same 35 products in the same row order as Variante5302, but several have
        ''' different column 0 numbers. For example, CHOC is 31 here and 27 there, AMI is 27 here
        ''' and 35 there, and ESPg is 17 here and 18 there.
        ''' </summary>
        Class Variante5305

            ''' <summary>
            ''' Column 0 covers 15 to 42 and 47 to 53, each exactly once, but not in row order, so a
            ''' row cannot be reached by arithmetic on that value. For example, CHOC sits at index
            ''' 12 with 31; computing 31 minus 15 gives 16, which is the CSP1 row. Finding an entry
            ''' therefore means scanning column 0.
            ''' </summary>
            Public PZFeld(,) As String = { _
             {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
             {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
             {"17", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
             {"18", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
             {"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
             {"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
             {"21", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
             {"22", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
             {"23", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
             {"24", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
             {"25", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
             {"26", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
             {"31", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
             {"32", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
             {"33", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
             {"34", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
             {"39", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"40", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
             {"37", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
             {"38", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
             {"27", "AMI", "AMI", "Americano", "Americano", "47"}, _
             {"28", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
             {"35", "MIL", "MIL", "Milch", "Milch", "48"}, _
             {"36", "MILg", "MILl", "Milch", "Milch", "48"}, _
             {"29", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
             {"30", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
             {"41", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"42", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
             {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
             {"48", "BE", "GOB", "BECHER", "BECHER", "18"}, _
             {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
             {"50", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
             {"51", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
             {"52", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"}, _
             {"53", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"} _
            }


            ''' <summary>
            ''' Matches the Variante5302 cold table. 45 and 46 are again free in this variant's
            ''' PZFeld, so column 0 stays unique across both tables.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = { _
             {"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
             {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"} _
            }
        End Class

        Partial Class Variante6405
            ''' <summary>
            ''' Declared without an initializer, so it holds Nothing until assigned. Reading Length,
            ''' GetLength or any cell before then raises a NullReferenceException.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Also Nothing until assigned, unlike the two-row cold tables of the other variants,
            ''' so callers must check for Nothing before indexing it.
            ''' </summary>
            Public PZFeld_Kalt(,) As String
        End Class
    End Class
End Class
