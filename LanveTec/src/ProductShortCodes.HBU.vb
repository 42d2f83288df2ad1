' Defines fixed lookup tables for several machine families and their variants as two-dimensional
' string arrays. Each row has six columns: a number, two short codes, two long names and a second
' number. Where a row shows it, such as Zucker/Sugar, the two codes and the two names are
' German/English pairs. Variant classes build their tables in their constructors, so each instance
' gets fresh arrays, while each family's WahlFixPZFeld table and MAXANZMOTORE constant belong to
' the family class. Rows are not sorted by their first column, so a lookup must search for a value
' rather than index by it.
Partial Public Class HGPZKurzbezeichner


    Partial Public Class MachineVariants
        Partial Public Class Variante7304

            ''' <summary>
            ''' Builds both tables anew on every construction, so editing one instance's arrays
            ''' leaves other instances unchanged.
            ''' </summary>
            Public Sub New()
                ' 26 rows, read as PZFeld(row, column) with columns 0 to 5; for example PZFeld(0,
                ' 1) is "CAF1" and PZFeld(0, 5) is "13". Most entries come in pairs whose second
                ' row has short codes ending in g and l and repeats the names and last column. The
                ' first column is out of order (…"30", "21", "22", "35"…), so row position cannot
                ' be derived from it.
                PZFeld = New String(,) { _
        {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
        {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
        {"17", "CAF2", "COF2", "Kaffee", "Kaffee", "14"}, _
        {"18", "CA2g", "CO2l", "Kaffee", "Kaffee", "14"}, _
        {"19", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
        {"20", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
        {"23", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
        {"24", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
        {"25", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
        {"26", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
        {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
        {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
        {"29", "CAP3", "CAP3", "Cappuccino", "Cappuccino", "20"}, _
        {"30", "CP3g", "CP3l", "Cappuccino", "Cappuccino", "20"}, _
        {"21", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
        {"22", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
        {"35", "CSP1", "CSP1", "Cap.Spez.", "Cap.Spez.", "30"}, _
        {"36", "CS1g", "CS1l", "Cap.Spez.", "Cap.Spez.", "30"}, _
        {"33", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
        {"34", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
        {"31", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
        {"32", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
        {"37", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
        {"38", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
        {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
        {"48", "BE", "GOB", "BECHER", "BECHER", "18"}}

                ' Two rows in the same six-column layout; their first-column values, "45" and
                ' "46", do not occur in PZFeld.
                PZFeld_Kalt = New String(,) {{"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                             {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

            End Sub
        End Class

        ''' <summary>
        ''' Unlike Variante7304, this class declares its own fields.
        ''' </summary>
        Public Class Variante6305
            ''' <summary>
            ''' After construction this holds 24 rows, so GetLength(0) is 24 and GetLength(1) is 6.
            ''' </summary>
            Public PZFeld As String(,)
            Public PZFeld_Kalt As String(,)

            Public Sub New()
                ' The same short code can carry a different first-column number than in
                ' Variante7304: TEE1 is "37" there but "15" here, and CHOC is "31" there but "29"
                ' here. Code that maps between the number and the code must use the table of the
                ' matching variant.
                PZFeld = New String(,) { _
        {"17", "CAF3", "COF3", "Kaffee", "Kaffee", "13"}, _
        {"18", "CA3g", "CO3l", "Kaffee", "Kaffee", "13"}, _
        {"19", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
        {"20", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
        {"23", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
        {"24", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
        {"25", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
        {"26", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
        {"27", "CAP2", "CAP2", "Cappuccino", "Cappuccino", "20"}, _
        {"28", "CP2g", "CP2l", "Cappuccino", "Cappuccino", "20"}, _
        {"33", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
        {"34", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
        {"21", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
        {"22", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
        {"31", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
        {"32", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
        {"29", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
        {"30", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
        {"15", "TEE1", "TEA1", "Tee", "Tee", "31"}, _
        {"16", "TE1g", "TE1l", "Tee", "Tee", "31"}, _
        {"35", "TEE2", "TEA2", "Tee", "Tee", "31"}, _
        {"36", "TE2g", "TE2l", "Tee", "Tee", "31"}, _
        {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}, _
        {"48", "BE", "GOB", "BECHER", "BECHER", "18"}}


                ' Identical in content to Variante7304's cold table, but a separate array.
                PZFeld_Kalt = New String(,) {{"45", "KW", "KW", "st.Wasser", "st.Wasser", "23"}, _
                                             {"46", "CO2W", "CO2W", "CO2-Wasser", "CO2-Wasser", "50"}}

            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Groups a constant, a fixed table held by the class, and two variant classes.
    ''' </summary>
    Public Class HBU
        ''' <summary>
        ''' Declared as Byte, so any new value must stay within 0 to 255.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

        ''' <summary>
        ''' Shared, so one array serves the whole program and any change to it is seen everywhere.
        ''' In these five rows the last column is the first plus one, for example "3" to "4" and "9"
        ''' to "10". Each row also appears unchanged in CvtKpCatalog.WahlFixPZFeld.
        ''' </summary>
        Public Shared WahlFixPZFeld As String(,) = New String(,) {{"3", ">>", ">>", "Stärker", "Stronger", "4"}, _
                                                                  {"5", "Kanne", "POT", "Kannenwahl", "Pot", "6"}, _
                                                                  {"6", "<<", "<<", "Schwächer", "Weaker", "7"}, _
                                                                  {"7", "ST", "ST", "Start", "Start", "8"}, _
                                                                  {"9", "MOZW", "+MOC", "Mokkazuwahl", "Add mocca", "10"}}

        ''' <summary>
        ''' The constructor assigns only PZFeld, so PZFeld_Kalt is Nothing after construction and
        ''' readers must allow for that.
        ''' </summary>
        Public Class VarianteUNO
            Public PZFeld As String(,)
            Public PZFeld_Kalt As String(,)

            Public Sub New()
                ' 19 rows with the first column ascending from "15" to "32", then "47". Here,
                ' unlike the MachineVariants tables, row index i holds number 15 + i for i from 0
                ' to 17.
                PZFeld = New String(,) { _
        {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
        {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
        {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
        {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
        {"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
        {"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
        {"21", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
        {"22", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
        {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
        {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
        {"25", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
        {"26", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
        {"27", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
        {"28", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
        {"29", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
        {"30", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
        {"31", "AMI", "AMI", "Americano", "Americano", "47"}, _
        {"32", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
        {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}}


            End Sub
        End Class
        ''' <summary>
        ''' Holds the same rows as VarianteUNO and likewise leaves PZFeld_Kalt as Nothing.
        ''' </summary>
        Public Class VarianteIN
            Public PZFeld As String(,)
            Public PZFeld_Kalt As String(,)

            Public Sub New()
                ' Row-for-row identical to VarianteUNO's table but built as its own array, so a
                ' change to one variant's contents must be repeated in the other if they are to
                ' stay equal.
                PZFeld = New String(,) { _
        {"15", "CAF1", "COF1", "Kaffee", "Kaffee", "13"}, _
        {"16", "CA1g", "CO1l", "Kaffee", "Kaffee", "13"}, _
        {"17", "ESP", "ESP", "Espresso", "Espresso", "37"}, _
        {"18", "ESPg", "ESPl", "Espresso", "Espresso", "37"}, _
        {"19", "CAL", "CAL", "Cafe au l.", "Cafe au l.", "21"}, _
        {"20", "CALg", "CALl", "Cafe au l.", "Cafe au l.", "21"}, _
        {"21", "MAC", "MAC", "Macchiato", "Macchiato", "25"}, _
        {"22", "MACg", "MACl", "Macchiato", "Macchiato", "25"}, _
        {"23", "CAP1", "CAP1", "Cappuccino", "Cappuccino", "20"}, _
        {"24", "CP1g", "CP1l", "Cappuccino", "Cappuccino", "20"}, _
        {"25", "CHOC", "CHOC", "Schokolade", "Schokolade", "15"}, _
        {"26", "CHOg", "CHOl", "Schokolade", "Schokolade", "15"}, _
        {"27", "COM", "COM", "ChocoMilk", "ChocoMilk", "38"}, _
        {"28", "COMg", "COMl", "ChocoMilk", "ChocoMilk", "38"}, _
        {"29", "ESCO", "EXCO", "Esp.Choc", "Esp.Choc", "39"}, _
        {"30", "ESCg", "EXCl", "Esp.Choc", "Esp.Choc", "39"}, _
        {"31", "AMI", "AMI", "Americano", "Americano", "47"}, _
        {"32", "AMIg", "AMIl", "Americano", "Americano", "47"}, _
        {"47", "HW", "HW", "H.-Wasser", "H.-Wasser", "17"}}

            End Sub
        End Class
    End Class


    Partial Public Class CvtKpCatalog
        ''' <summary>
        ''' A higher value than HBU.MAXANZMOTORE (18); each family class carries its own constant.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 27

        ''' <summary>
        ''' 15 rows. The last column is the first plus one for "1" through "11", then breaks the
        ''' pattern: "12" gives "36", "13" gives "46", "14" gives "45" and "80" gives "49". Row 14
        ''' holds "80", so row index and first column also diverge.
        ''' </summary>
        Public Shared WahlFixPZFeld As String(,) = New String(,) {{"1", "ZU", "SU", "Zucker", "Sugar", "2"}, _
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
                                                                  {"14", "FM2", "FM2", "Frischmilch", "Fresh milk", "45"}, _
                                                                  {"80", "UM2", "UM2", "Umschalt 2", "Chr over 2", "49"}}

        Partial Public Class Variante01
            ''' <summary>
            ''' Declared here without initializers, so both fields are Nothing until something
            ''' assigns them.
            ''' </summary>
            Public PZFeld As String(,)
            Public PZFeld_Kalt As String(,)
        End Class
    End Class
End Class
