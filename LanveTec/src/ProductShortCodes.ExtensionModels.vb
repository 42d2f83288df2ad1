' Groups fixed lookup tables of product and selection short codes for several machine variants.
' Each table is a two-dimensional String array with six columns per row: a numeric string in
' column 0, two short codes, two long names, and another numeric string in column 5. The nested
' classes hold no logic. Shared SelectionTable arrays are built once when their class is first
' used, while Variante7405, VarianteXtend and Variante7402 fill PZFeld in their constructors, so
' every new instance gets a fresh array. Product rows mostly come in pairs, where the second code
' adds a "g" or "l" suffix and repeats the names and column 5.
Partial Public Class HGPZKurzbezeichner

    ''' <summary>
    ''' Kurzbez wird je nach Rechnername angepasst
    ''' </summary>
    Partial Public Class CoffeeMachineModels

        ''' <summary>
        ''' galt für 3kessel-mahlwerke mit einer mischkammer und sonstigen wizard
        ''' </summary>
        Partial Public Class Variante7405

            ''' <summary>
            ''' Runs on every instantiation and assigns PZFeld a new 30-row array, so edits to one
            ''' instance's table never reach another instance.
            ''' </summary>
            Public Sub New()
                ' Rows are not sorted by column 0: 31 and 32 sit between 22 and 23, and 43 to 45
                ' are absent, so the row index cannot be derived from the number (index 10 holds
                ' "23", not "25"). Column 5 repeats across pairs and even across products: all six
                ' Cappuccino rows, 25 to 30, carry "20", so it cannot serve as a unique key.
                Me.PZFeld = New String(,) _
                             {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                              {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                              {"17", "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
                              {"18", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
                              {"19", "CAF3", "COF3", "Kaffee", "Kaffee", "43"}, _
                              {"20", "CA3g", "CO3l", "Kaffee", "Kaffee", "43"}, _
                              {"21", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                              {"22", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                              {"31", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"32", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
                              {"23", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"24", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"25", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                              {"26", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                              {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                              {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                              {"29", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
                              {"30", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
                              {"33", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                              {"34", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                              {"35", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"36", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"37", "CSP2", "CSP2", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"38", "CS2g", "CS2l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"39", "TEE2", "TEA2", "Tee", "Tee", "31"}, _
                              {"40", "TE2g", "TE2l", "Tee", "Tee", "31"}, _
                              {"41", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                              {"42", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                              {"46", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"47", "BE", "GOB", "BECHER", "BECHER", "18"}}

            End Sub

        End Class


    End Class

    ''' <summary>
    ''' Kurzbez wird je nach Rechnername angepasst
    ''' </summary>
    Public Class ExtensionModels

        ''' <summary>
        ''' As a Const, the value 18 is copied into calling code at compile time. COOL declares its
        ''' own constant with the same value, and changing one leaves the other as it is.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

        ''' <summary>
        ''' Built once and shared by every user of ExtensionModels. It is a public field that is not
        ''' ReadOnly, so assigning a new array or overwriting a cell changes it for the whole
        ''' program. Column 0 runs 1 to 13, then jumps to 79 and 80. Column 5 is not column 0 plus a
        ''' fixed offset: "1" maps to "2", but "12" maps to "36" and "79" to "79". Columns 3 and 4
        ''' hold German and English long names.
        ''' </summary>
        Public Shared SelectionTable(,) As String = New String(,) _
                             {{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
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
                              {"79", "CD1", "CD1", "Becherwerk 1", "Cup dispenser 1", "79"}, _
                              {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}}

        ''' <summary>
        ''' A variant whose products are numbered placeholders instead of drink names, using the
        ''' same six-column layout as the other product tables.
        ''' </summary>
        Public Class VarianteXtend
            ''' <summary>
            ''' Filled by the constructor with 34 rows of six cells each; every cell, including the
            ''' numeric columns, is a String that callers must parse themselves.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Declared without an initialiser and not set by this constructor, so it is Nothing
            ''' after New and must be checked before indexing.
            ''' </summary>
            Public PZFeld_Kalt(,) As String
            Public Sub New()
                ' Numbers run without gaps from 15 to 48, so here the row index equals the column
                ' 0 value minus 15; for example, index 32 holds "47". Each of products 1 to 16 has
                ' a plain row and a g/l row that share column 5. Hot water and cup close the table
                ' as single rows.
                Me.PZFeld = New String(,) _
                             {{"15", "PR1", "PR1", "Produkt1", "Produkt1", "13"}, _
                              {"16", "PR1g", "PR1l", "Produkt1", "Produkt1", "13"}, _
                              {"17", "PR2", "PR2", "Produkt2", "Produkt2", "14"}, _
                              {"18", "PR2g", "PR2l", "Produkt2", "Produkt2", "14"}, _
                              {"19", "PR3", "PR3", "Produkt3", "Produkt3", "43"}, _
                              {"20", "PR3g", "PR3l", "Produkt3", "Produkt3", "43"}, _
                              {"21", "PR4", "PR4", "Produkt4", "Produkt4", "37"}, _
                              {"22", "PR4g", "PR4l", "Produkt4", "Produkt4", "37"}, _
                              {"23", "PR5", "PR5", "Produkt5", "Produkt5", "39"}, _
                              {"24", "PR5g", "PR5l", "Produkt5", "Produkt5", "39"}, _
                              {"25", "PR6", "PR6", "Produkt6", "Produkt6", "21"}, _
                              {"26", "PR6g", "PR6l", "Produkt6", "Produkt6", "21"}, _
                              {"27", "PR7", "PR7", "Produkt7", "Produkt7", "20"}, _
                              {"28", "PR7g", "PR7l", "Produkt7", "Produkt7", "20"}, _
                              {"29", "PR8", "PR8", "Produkt8", "Produkt8", "15"}, _
                              {"30", "PR8g", "PR8l", "Produkt8", "Produkt8", "15"}, _
                              {"31", "PR9", "PR9", "Produkt9", "Produkt9", "38"}, _
                              {"32", "PR9g", "PR9l", "Produkt9", "Produkt9", "38"}, _
                              {"33", "P10", "P10", "Produkt10", "Produkt10", "30"}, _
                              {"34", "P10g", "P10l", "Produkt10", "Produkt10", "30"}, _
                              {"35", "P11", "P11", "Produkt11", "Produkt11", "31"}, _
                              {"36", "P11g", "P11l", "Produkt11", "Produkt11", "31"}, _
                              {"37", "P12", "P12", "Produkt12", "Produkt12", "16"}, _
                              {"38", "P12g", "P12l", "Produkt12", "Produkt12", "16"}, _
                              {"39", "P13", "P13", "Produkt13", "Produkt13", "27"}, _
                              {"40", "P13g", "P13l", "Produkt13", "Produkt13", "27"}, _
                              {"41", "P14", "PR14", "Produkt14", "Produkt14", "22"}, _
                              {"42", "P14g", "P14l", "Produkt14", "Produkt14", "22"}, _
                              {"43", "P15", "P15", "Produkt15", "Produkt15", "29"}, _
                              {"44", "P15g", "P15l", "Produkt15", "Produkt15", "29"}, _
                              {"45", "P16", "P16", "Produkt16", "Produkt16", "28"}, _
                              {"46", "P16g", "P16l", "Produkt16", "Produkt16", "28"}, _
                              {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                              {"48", "BE", "GOB", "BECHER", "BECHER", "18"}}

            End Sub
        End Class


    End Class

    ''' <summary>
    ''' gemeinsame konstanten für COOL7402, 8402
    ''' </summary>
    Partial Public Class COOL
        ''' <summary>
        ''' Separate from ExtensionModels.MAXANZMOTORE despite the equal value, so both must be
        ''' edited if the count is to change everywhere.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

        ''' <summary>
        ''' Same contents as ExtensionModels.SelectionTable but a distinct array, so edits to one do
        ''' not show in the other. It is reachable as COOL.SelectionTable from both nested variant
        ''' classes.
        ''' </summary>
        Public Shared SelectionTable(,) As String = New String(,) _
                             {{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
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
                              {"79", "CD1", "CD1", "Becherwerk 1", "Cup dispenser 1", "79"}, _
                              {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}}

        ''' <summary>
        ''' Product table for the 7402 variant. Cold drinks appear as extra rows whose first code
        ''' starts with a lowercase "c" and whose second code changes prefix.
        ''' </summary>
        Public Class Variante7402
            ''' <summary>
            ''' Rebuilt in each constructor call with 34 rows, so every instance owns its own table.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Has no initialiser and the constructor leaves it untouched, so it stays Nothing
            ''' after New.
            ''' </summary>
            Public PZFeld_Kalt(,) As String
            Public Sub New()
                ' Each warm product is followed by its cold counterpart. Cold rows keep the warm
                ' row's column 5 (cCAP1 and CAP1 both carry "20"), except iced coffee and iced
                ' tea, which get "27" and "28" instead of "13" and "31". Rows 47 and 48 appear
                ' before 43 to 46, so index 28 holds "47"; lookups must match column 0 rather than
                ' compute the index.
                Me.PZFeld = New String(,) _
                             {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
                              {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
                              {"17", "cCAF1", "ICE1", "Eiskaffee", "Eiskaffee", "27"}, _
                              {"18", "cCA1g", "IC1l", "Eiskaffee", "Eiskaffee", "27"}, _
                              {"19", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
                              {"20", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
                              {"21", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"22", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
                              {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
                              {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
                              {"25", "cCAP1", "EIC4", "Cappuccino", "Cappuccino", "20"}, _
                              {"26", "cCP1g", "EI4l", "Cappuccino", "Cappuccino", "20"}, _
                              {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
                              {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
                              {"29", "cCAP2", "EIC5", "Cappuccino", "Cappuccino", "20"}, _
                              {"30", "cCP2g", "EI5l", "Cappuccino", "Cappuccino", "20"}, _
                              {"31", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
                              {"32", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
                              {"33", "cCHOC", "EIC6", "Schokolade", "Schokolade", "15"}, _
                              {"34", "cCHOg", "EI6l", "Schokolade", "Schokolade", "15"}, _
                              {"35", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"36", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"37", "cCOM", "EIC7", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"38", "cCOMg", "EI7l", "ChocoMilk", "ChocoMilk", "38"}, _
                              {"39", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"40", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"41", "cCSP1", "EIC8", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"42", "cCS1g", "EI8l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                              {"47", "BOU", "SOUP", "Suppe", "Suppe", "16"}, _
                              {"48", "BOUg", "SOUl", "Suppe", "Suppe", "16"}, _
                              {"43", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
                              {"44", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
                              {"45", "cTEE1", "I_TE", "Eistee", "Eistee", "28"}, _
                              {"46", "cTE1g", "ITEl", "Eistee", "Eistee", "28"}}


            End Sub
        End Class


        Partial Public Class Variante8402
            ''' <summary>
            ''' This class body has no initialiser or constructor, so the field holds Nothing until
            ''' something assigns it.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

        End Class


    End Class

End Class
