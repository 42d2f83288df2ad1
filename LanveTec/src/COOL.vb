' Holds fixed lookup tables of selection codes as two-dimensional string arrays nested under
' HGPZKurzbezeichner: one set per variant class plus a shared table of fixed choice codes. Every
' populated row has six columns: a numeric key stored as text, two short codes, two display texts
' and a second numeric value, also as text. The variant tables are instance fields, so each new
' instance of a variant class builds its own copy, while ChoiceFixCodes is Shared and exists once.
' Keys are strings and rows are not always in key order, so a row's position does not follow from
' its key and a lookup has to compare column 0.
Option Strict Off
Option Explicit On

Partial Public Class HGPZKurzbezeichner

  Partial Public Class COOL

    Partial Public Class Variante8402
      ''' <summary>
      ''' Thirty-four rows, giving bounds (33, 5). Keys 15 to 42 fill the first 28 rows in order,
      ''' then 47 and 48 come before 43 to 46, so key "47" is at row 28 and key "43" at row 30. Rows
      ''' come in pairs that share columns 3 to 5, and the second row of each pair has short codes
      ''' ending in g and l.
      ''' </summary>
      Public PZFeld(,) As String = { _
{"15" , "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
{"16" , "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
{"17", "cCAF1", "ICE1", "Eiskaffee", "Eiskaffee", "27"}, _
{"18", "cCA1g", "IC1l", "Eiskaffee", "Eiskaffee", "27"}, _
{"19" , "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
{"20" , "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
{"21", "cCAF2", "EIC2", "Kaffee", "Kaffee", "14"}, _
{"22", "cCA2g", "EI2l", "Kaffee", "Kaffee", "14"}, _
{"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
{"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
{"25", "cCAP1", "EIC4", "Cappuccino", "Cappuccino", "20"}, _
{"26", "cCP1g", "EI4l", "Cappuccino", "Cappuccino", "20"}, _
{"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
{"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
{"29", "cCAP2", "EIC5", "Cappuccino", "Cappuccino", "20"}, _
{"30", "cCP2g", "EI5l", "Cappuccino", "Cappuccino", "20"}, _
{"31" , "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
{"32" , "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
{"33", "cCHOC", "EIC6", "Schokolade", "Schokolade", "15"}, _
{"34", "cCHOg", "EI6l", "Schokolade", "Schokolade", "15"}, _
{"35" , "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
{"36" , "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
{"37" , "cCOM", "EIC7", "ChocoMilk", "ChocoMilk", "38"}, _
{"38" , "cCOMg", "EI7l", "ChocoMilk", "ChocoMilk", "38"}, _
{"39" , "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
{"40" , "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
{"41" , "cCSP1", "EIC8", "Cap.Spez.", "Cap.Spez.", "30"}, _
{"42" , "cCS1g", "EI8l", "Cap.Spez.", "Cap.Spez.", "30"}, _
{"47" , "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
{"48" , "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
{"43", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
{"44", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
{"45", "cTEE1", "I_TE", "Eistee", "Eistee", "28"}, _
{"46", "cTE1g", "ITEl", "Eistee", "Eistee", "28"}}
    End Class

    ''' <summary>
    ''' The same key can name different products in different variants: key 43 is tea in
    ''' Variante8402 but coffee here, so a key must be resolved against the table of the variant in
    ''' use.
    ''' </summary>
    Public Class Variante8403
      ''' <summary>
      ''' Thirty rows, bounds (29, 5). The coffee pair keyed 43 and 44 sits at rows 8 and 9, between
      ''' keys 22 and 23, and tea takes keys 39 to 42, which Variante8402 uses for Cap.Spez.
      ''' </summary>
      Public PZFeld(,) As String = { _
      {"15" , "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
      {"16" , "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
      {"17", "cCAF1", "ICE1", "Eiskaffee", "Eiskaffee", "27"}, _
      {"18", "cCA1g", "IC1l", "Eiskaffee", "Eiskaffee", "27"}, _
      {"19" , "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
      {"20" , "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
      {"21", "cCAF2", "EIC2", "Kaffee", "Kaffee", "14"}, _
      {"22", "cCA2g", "EI2l", "Kaffee", "Kaffee", "14"}, _
      {"43" , "CAF3", "COF3", "Kaffee", "Kaffee", "43"}, _
      {"44" , "CA3g", "CO3l", "Kaffee", "Kaffee", "43"}, _
      {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
      {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
      {"25", "cCAP1", "EIC4", "Cappuccino", "Cappuccino", "20"}, _
      {"26", "cCP1g", "EI4l", "Cappuccino", "Cappuccino", "20"}, _
      {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
      {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
      {"29", "cCAP2", "EIC5", "Cappuccino", "Cappuccino", "20"}, _
      {"30", "cCP2g", "EI5l", "Cappuccino", "Cappuccino", "20"}, _
      {"31" , "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
      {"32" , "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
      {"33", "cCHOC", "EIC6", "Schokolade", "Schokolade", "15"}, _
      {"34", "cCHOg", "EI6l", "Schokolade", "Schokolade", "15"}, _
      {"35" , "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
      {"36" , "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
      {"37" , "cCOM", "EIC7", "ChocoMilk", "ChocoMilk", "38"}, _
      {"38" , "cCOMg", "EI7l", "ChocoMilk", "ChocoMilk", "38"}, _
      {"39", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
      {"40", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
      {"41", "cTEE1", "I_TE", "Eistee", "Eistee", "28"}, _
      {"42", "cTE1g", "ITEl", "Eistee", "Eistee", "28"}}
      ''' <summary>
      ''' Declared without an initializer, so it stays Nothing until code elsewhere assigns it, and
      ''' reading its length before then throws NullReferenceException.
      ''' </summary>
      Public PZFeld_Kalt(,) As String
    End Class
  End Class

  Partial Public Class ChoiceCodes
    ''' <summary>
    ''' As a Const it is implicitly shared and is read as ChoiceCodes.MAXANZMOTORE without creating
    ''' an instance; its Byte type limits it to 0 to 255.
    ''' </summary>
    Public Const MAXANZMOTORE As Byte = 18

    ''' <summary>
    ''' Fourteen rows in the same six-column layout, but here columns 3 and 4 hold different texts,
    ''' German and English, for example Zucker and Sugar. Keys 1 to 13 equal the row index plus one,
    ''' while the last row, at index 13, has key 80. As a Shared public array, any change to an
    ''' element is seen by every caller.
    ''' </summary>
    Public Shared ChoiceFixCodes(,) As String = { _
      {"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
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
      {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}}

    ''' <summary>
    ''' Nested in ChoiceCodes rather than COOL, and splits its rows between PZFeld and PZFeld_Kalt.
    ''' </summary>
    Public Class Variante4301
      ''' <summary>
      ''' Twenty-eight rows, bounds (27, 5). Keys are out of order: 35 and 36 follow 26, keys 27 and
      ''' 28 sit at rows 18 and 19, and the last pair jumps to 47 and 48, skipping 41 to 46.
      ''' </summary>
      Public PZFeld(,) As String = { _
          {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
{"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
{"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
{"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
{"19", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
{"20", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
{"21", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
{"22", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
{"23", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
{"24", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
{"25", "AMI", "AMI", "Americano", "Americano", "47"}, _
{"26", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
{"35", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
{"36", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
{"29", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
{"30", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
{"31", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
{"32", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
{"27", "MIL", "MIL", "Milch", "Milch", "48"}, _
{"28", "MILg", "MILl", "Milch", "Milch", "48"}, _
{"33", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
{"34", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
{"37", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
{"38", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
{"39", "ESMA", "EsMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
{"40", "ESMg", "ESMl", "Esp.Macch.", "Esp.Macch.", "19"}, _
{"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
      {"48", "BE", "GOB", "BECHER", "BECHER", "18"}}
      ''' <summary>
      ''' Two rows keyed 45 and 46, which fill part of the gap left in PZFeld; together the two
      ''' tables use keys 15 to 40 and 45 to 48.
      ''' </summary>
      Public PZFeld_Kalt(,) As String = {{"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
      {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
    End Class

    Partial Public Class Variante5303
      ''' <summary>
      ''' Neither array of Variante5303 has an initializer, so both stay Nothing until assigned
      ''' elsewhere.
      ''' </summary>
      Public PZFeld(,) As String
      ''' <summary>
      ''' While it is Nothing, GetLength or a For Each over it throws NullReferenceException, so a
      ''' caller needs an Is Nothing check first.
      ''' </summary>
      Public PZFeld_Kalt(,) As String
    End Class
  End Class
End Class
