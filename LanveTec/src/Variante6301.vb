' Holds one machine variant's two fixed lookup tables of string rows, nested inside
' HGPZKurzbezeichner.MachineModels. No method here reads them, so callers reach them through an
' instance of Variante6301. Each row has six columns: a numeric code as text in column 0, two
' short codes in columns 1 and 2, a name repeated in columns 3 and 4, and another numeric code as
' text in column 5. PZFeld holds the main rows and PZFeld_Kalt a separate two-row set.
Partial Public Class HGPZKurzbezeichner
    Partial Public Class MachineModels
        Partial Public Class Variante6301
            ''' <summary>
            ''' The table is 49 rows by 6 columns, so GetUpperBound(0) is 48 and GetUpperBound(1) is
            ''' 5. Column 0 is not sorted: 52 and 53 follow 28, and 47 to 49 come after 63. A lookup
            ''' by that code must therefore scan the rows rather than compute an index. Rows mostly
            ''' come in pairs whose column 1 codes differ by a g suffix and which share columns 3 to
            ''' 5. As an instance field, it is rebuilt for each new Variante6301.
            ''' </summary>
            Public PZFeld(,) As String = {
        {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"},
        {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"},
        {"17", "ESPg", "ESPl", "Espresso", "Espresso", "37"},
        {"18", "ESP", "ESP", "Espresso", "Espresso", "37"},
        {"19", "CAF2", "COF2", "Kaffee", "Kaffee", "14"},
        {"20", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"},
        {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"},
        {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"},
        {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"},
        {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"},
        {"25", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"},
        {"26", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"},
        {"27", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"},
        {"28", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"},
        {"52", "CAP4", "CAP4", "Cappuccino", "Cappuccino", "20"},
        {"53", "CP4g", "CP4l", "Cappuccino", "Cappuccino", "20"},
        {"29", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"},
        {"30", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"},
        {"31", "ESC2", "EXC2", "Esp.Choc", "Esp.Choc", "39"},
        {"32", "ES2g", "EX2l", "Esp.Choc", "Esp.Choc", "39"},
        {"33", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"},
        {"34", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"},
        {"35", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"},
        {"36", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"},
        {"37", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"},
        {"38", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"},
        {"39", "BOU", "SOUP", "Suppe", "Suppe", "16"},
        {"40", "BOUg", "SOUl", "Suppe", "Suppe", "16"},
        {"41", "AMI", "AMI", "Americano", "Americano", "47"},
        {"42", "AMIg", "AMIl", "Americano", "Americano", "47"},
        {"43", "MIL", "MIL", "Milch", "Milch", "48"},
        {"44", "MILg", "MILl", "Milch", "Milch", "48"},
        {"45", "MAC", "MAC", "Macchiato", "Macchiato", "25"},
        {"46", "MACg", "MACl", "Macchiato", "Macchiato", "25"},
        {"60", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"},
        {"61", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"},
        {"50", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"},
        {"51", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"},
        {"62", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"},
        {"63", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"},
        {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"},
        {"48", "BE", "GOB", "BECHER", "BECHER", "18"},
        {"49", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"},
        {"54", "MEL1", "MEL1", "Melange", "Melange", "24"},
        {"55", "ML1g", "ML1l", "Melange", "Melange", "24"},
        {"56", "MEL2", "MEL2", "Melange", "Melange", "24"},
        {"57", "ML2g", "ML2h", "Melange", "Melange", "24"},
        {"58", "MIC", "MIC", "Milchkaf.", "Milchkaf.", "26"},
        {"59", "MICg", "MICl", "Milchkaf.", "Milchkaf.", "26"}
    }
            ''' <summary>
            ''' Uses the same six-column layout as PZFeld. Its column 0 values 43 and 44 also key
            ''' the Milch rows in PZFeld, so a code is unique only within one table, and the caller
            ''' must pick the table first.
            ''' </summary>
            Public PZFeld_Kalt(,) As String = {
        {"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"},
        {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}
    }
        End Class 'Partial Public Class Variante6301
    End Class
End Class
