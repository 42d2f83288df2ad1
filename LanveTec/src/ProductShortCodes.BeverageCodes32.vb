' Holds static lookup tables that map numeric codes, stored as strings, to short labels and long
' names in German and English, plus a second number per row. Every table is a String(,) with six
' columns per row, always in this order: a leading number, German short label, English short
' label, German name, English name and a trailing number. FixedSelectionCodes is one table shared
' by the whole class. Each Variante class builds its own PZFeld and PZFeld_Kalt in its
' constructor, so the variant object must be created before those tables can be read. The classes
' only hold data and contain no lookup logic.
Partial Public Class HGPZKurzbezeichner


    Partial Public Class BeverageCodes32
        ''' <summary>
        ''' Nineteen rows, so GetUpperBound(0) is 18 and GetUpperBound(1) is 5. The leading and
        ''' trailing numbers match in some rows and differ in others: "12" pairs with "36" and "80"
        ''' with "49", while "78" stays "78". Code must therefore read the column it needs rather
        ''' than treat the two as interchangeable. The field is Shared and not ReadOnly, so an
        ''' element written anywhere is seen by every reader.
        ''' </summary>
        Public Shared FixedSelectionCodes(,) As String = {{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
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
                                                    {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}, _
                                                    {"81", "LID", "LID", "Becherdeckelspender", "Cup lid dispenser", "81"}}

        ''' <summary>
        ''' Creates new arrays in each instance's constructor, so every object owns its own tables
        ''' and editing one instance's rows leaves other instances unchanged.
        ''' </summary>
        Public Class Variante7401
            ''' <summary>
            ''' Main table of 33 rows, so the upper bound of dimension 0 is 32. Rows mostly come in
            ''' pairs in which the second short label adds a g or l suffix, and both rows share the
            ''' trailing number; for example "15" CAF1 and "16" CA1g both carry "13". Leading
            ''' numbers 37 and 40 are absent, so a row index cannot be turned into a leading number
            ''' by arithmetic.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Two rows whose leading numbers 45 and 46 also occur in PZFeld (EM2g and MEL1), so a
            ''' search by leading number must know which of the two tables it is reading.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Assigns both fields. Until this runs they are Nothing, and nothing else in this
            ''' class assigns them.
            ''' </summary>
            Sub New()

                ' The array literal sizes the array from the rows given. In every row the English
                ' long name repeats the German text, unlike FixedSelectionCodes.
                PZFeld = New String(,) {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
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
                                                {"38", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
                                                {"39", "BE", "GOB", "BECHER", "BECHER", "18"}, _
                                                {"41", "HWg", "HWl", "H.-Wasser", "H.-Wasser", "17"}, _
                                                {"42", "MAC2", "MAC2", "Macchiato", "Macchiato", "25"}, _
                                                {"43", "MC2g", "MC2l", "Macchiato", "Macchiato", "25"}, _
                                                {"44", "ESM2", "ESMA", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                                {"45", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                                {"46", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                                {"47", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                                {"48", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                                {"49", "MOCg", "MOCl", "Melange", "Melange", "24"}}

                ' The short labels are the same in both languages here, and the trailing numbers
                ' 23 and 50 occur in no other row of this class.
                PZFeld_Kalt = New String(,) {{"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                        {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
            End Sub
        End Class

        ''' <summary>
        ''' Has the same shape as Variante7401 but holds more entries, so the same short label has
        ''' different leading numbers in each variant. For example, ESP is "17" in Variante7401 and
        ''' "21" here, so a caller must use the table of the variant it actually holds.
        ''' </summary>
        Public Class Variante8401
            ''' <summary>
            ''' 41 rows, so the upper bound of dimension 0 is 40. Rows are not sorted by leading
            ''' number: "43" and "44" for CSP1 sit between "38" and "39". A lookup by leading number
            ''' must scan every row instead of assuming sorted order. Leading numbers 45 and 48 are
            ''' absent.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Leading numbers 43 and 44 also occur in PZFeld (CSP1 and CS1g), so, as in
            ''' Variante7401, a lookup must know which table it reads.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

            ''' <summary>
            ''' Fills both fields when the object is constructed; before that they are Nothing.
            ''' </summary>
            Sub New()
                ' The three coffee rows CAF1 to CAF3 get distinct trailing numbers (13, 14 and
                ' 43), while CAP1 to CAP3 all share "20". The trailing number alone therefore
                ' cannot tell the Cappuccino levels apart.
                PZFeld = New String(,) {{"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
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
                                                {"37", "CSP2", "CSP2", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                                {"38", "CS2g", "CS2l", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                                {"43", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
                                                {"44", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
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
                                                {"53", "EM2g", "EM2l", "Esp.Macch.", "Esp.Macch.", "19"}, _
                                                {"54", "MEL1", "MEL1", "Melange", "Melange", "24"}, _
                                                {"55", "ML1g", "ML1l", "Melange", "Melange", "24"}, _
                                                {"56", "MOC", "MOC", "Melange", "Melange", "24"}, _
                                                {"57", "MOCg", "MOCl", "Melange", "Melange", "24"}}

                ' Leading numbers 43 and 44 map here to KW and CO2W, whereas Variante7401 uses 45
                ' and 46 for the same labels.
                PZFeld_Kalt = New String(,) {{"43", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                        {"44", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}
            End Sub
        End Class

        Partial Public Class Variante8501
            ''' <summary>
            ''' This declaration has no initializer and the class shown has no constructor, so the
            ''' field is Nothing until assigned. Indexing it before then throws a
            ''' NullReferenceException.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Like PZFeld above, this field starts as Nothing, so any reader must check it before
            ''' indexing.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

        End Class

    End Class

End Class
