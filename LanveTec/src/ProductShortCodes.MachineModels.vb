' Holds lookup tables of short codes as two-dimensional string arrays, nested by machine and
' variant inside one outer class, with no methods of their own. Each row has six columns: a key
' number as text, two short codes, two display names and a further number as text. Callers pick a
' row and read a column by index, so PZFeld(0, 1) is "CAF1". The per-variant tables are instance
' fields, so each instance gets its own array, while WahlFixPZFeld is Shared and is one array seen
' by every caller. Because every value is a string, any numeric use needs conversion by the
' caller.
Option Explicit On

Imports System.Security.Cryptography
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class HGPZKurzbezeichner

    Partial Public Class SiamonieSmart
        Partial Public Class Variante3202
            ''' <summary>
            ''' 34 rows keyed 15 through 48 without gaps, so the row of key k is k - 15; key "39"
            ''' gives row 24, the "HW" row. Rows come in pairs: the second code of each pair carries
            ''' a g suffix in the second column and often an l suffix in the third. Both rows of a
            ''' pair share the last-column value, e.g. "13" for both Kaffee rows. Only the final
            ''' pair has differing fourth and fifth columns.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                                          {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                                          {"17", "AMI", "AMI", "Americano", "Americano", "47"}, _
                                          {"18", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
                                          {"19", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                                          {"20", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                                          {"21", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                                          {"22", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                                          {"23", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                                          {"24", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                                          {"25", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                                          {"26", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                                          {"27", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
                                          {"28", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
                                          {"29", "ESMA", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                          {"30", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                          {"31", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                                          {"32", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                                          {"33", "RIS", "RIS", "Ristretto", "Ristretto", "40"}, _
                                          {"34", "RISg", "RISg", "Ristretto", "Ristretto", "40"}, _
                                          {"35", "DOPI", "DOPI", "Doppio", "Doppio", "22"}, _
                                          {"36", "DOPIg", "DOPIg", "Doppio", "Doppio", "22"}, _
                                          {"37", "LUN", "LUN", "Lungo", "Lungo", "29"}, _
                                          {"38", "LUNg", "LUNg", "Lungo", "Lungo", "29"}, _
                                          {"39", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                          {"40", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                          {"41", "MLT", "MLT", "Milch", "Milch", "30"}, _
                                          {"42", "MLTg", "MLTl", "Milch", "Milch", "30"}, _
                                          {"43", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                                          {"44", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                                          {"45", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                                          {"46", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                                          {"47", "UNI1", "UNI1", "UniMilch", "UniMilk", "32"}, _
                                          {"48", "UI1g", "UI1g", "UniMilch", "UniMilk", "32"}}
        End Class

        ''' <summary>
        ''' Same six-column layout as Variante3202 but with its own key numbering, so a key taken
        ''' from one variant does not find the same drink in the other.
        ''' </summary>
        Public Class Variante2101
            ''' <summary>
            ''' Also 34 rows keyed 15 to 48. The extra CAP3 pair at keys 25 and 26 shifts every
            ''' later drink up by two, and there is no UNI1 pair. Lungo, for example, is key 39 here
            ''' against 37 in Variante3202, while its last-column value stays "29" in both. Matching
            ''' drinks across variants therefore has to go by short code or last column, not by the
            ''' first column.
            ''' </summary>
            Public PZFeld(,) As String = {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                                          {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                                          {"17", "AMI", "AMI", "Americano", "Americano", "47"}, _
                                          {"18", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
                                          {"19", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                                          {"20", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                                          {"21", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                                          {"22", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                                          {"23", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                                          {"24", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                                          {"25", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
                                          {"26", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
                                          {"27", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                                          {"28", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                                          {"29", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
                                          {"30", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
                                          {"31", "ESMA", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                          {"32", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                          {"33", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                                          {"34", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                                          {"35", "RIS", "RIS", "Ristretto", "Ristretto", "40"}, _
                                          {"36", "RISg", "RISg", "Ristretto", "Ristretto", "40"}, _
                                          {"37", "DOPI", "DOPI", "Doppio", "Doppio", "22"}, _
                                          {"38", "DOPIg", "DOPIg", "Doppio", "Doppio", "22"}, _
                                          {"39", "LUN", "LUN", "Lungo", "Lungo", "29"}, _
                                          {"40", "LUNg", "LUNg", "Lungo", "Lungo", "29"}, _
                                          {"41", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                          {"42", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                          {"43", "MLT", "MLT", "Milch", "Milch", "30"}, _
                                          {"44", "MLTg", "MLTl", "Milch", "Milch", "30"}, _
                                          {"45", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                                          {"46", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                                          {"47", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                                          {"48", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}}

            ''' <summary>
            ''' Declared with no initializer, so it holds Nothing until some code assigns an array.
            ''' Reading an element or its bounds before then raises a NullReferenceException.
            ''' </summary>
            Public PZFeld_Kalt(,) As String
        End Class

    End Class

    Partial Public Class MachineModels
        ''' <summary>
        ''' Byte constant with value 18. As a Const, its value is copied into calling code at
        ''' compile time, so callers in other assemblies must be rebuilt to see a change.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18
        ''' <summary>
        ''' 19 rows indexed 0 to 18, with the fourth column in German and the fifth in English, e.g.
        ''' Zucker and Sugar. Keys 1 to 13 fill rows 0 to 12, and their last column is the key plus
        ''' one, except keys 12 and 13 with "36" and "46". From key 75 on, the last column equals
        ''' the key. Because keys jump from 13 to 75 and 77 is absent, the row cannot be computed
        ''' from the key: key "78" sits at row 15, so a lookup must scan column 0. As a public
        ''' Shared array, any write to it changes the table for every reader.
        ''' </summary>
        Public Shared WahlFixPZFeld(,) As String = {{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
                                                 {"2", "WE", "WH", "Weisser", "Whitener", "3"}, _
                                                 {"3", ">>", ">>", "Stärker", "Stronger", "4"}, _
                                                 {"4", "STK", "STK", "Stick", "Stick", "5"}, _
                                                 {"5", "Kanne", "POT", "Kannenwahl", "Pot", "6"}, _
                                                 {"6", "<<", "<<", "Schwächer", "Weaker", "7"}, _
                                                 {"7", "ST", "ST", "Start", "Start", "8"}, _
                                                 {"8", "KBE", "NCU", "Becher Storno", "No cup", "9"}, _
                                                 {"9", "MOZW", "+MOC", "Mokkazuwahl", "Add mocca", "10"}, _
                                                 {"10", "ZU>>", "SU>>", "Zucker steppen", "Step sugar", "11"}, _
                                                 {"11", "WE>>", "WH>>", "Weisser steppen", "Step whitener", "12"}, _
                                                 {"12", "UM1", "UM1", "Umschalt 1", "Chr over 1", "36"}, _
                                                 {"13", "NOZU", "NOSU", "Abwahl Zucker", "No sugar", "46"}, _
                                                 {"75", "(CD2)", "(CD2)", "Alternativbecherwerk 2", "Alternative cup dispenser 2", "75"}, _
                                                 {"76", "(CD1)", "(CD1)", "Alternativbecherwerk 1", "Alternative cup dispenser 1", "76"}, _
                                                 {"78", "CD2", "CD2", "Becherwerk 2", "Cup dispenser 2", "78"}, _
                                                 {"79", "CD1", "CD1", "Becherwerk 1", "Cup dispenser 1", "79"}, _
                                                 {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "80"}, _
                                                 {"81", "LID", "LID", "Becherdeckelspender", "Cup lid dispenser", "81"}}

        Partial Public Class Variante6301
        End Class
    End Class
End Class
